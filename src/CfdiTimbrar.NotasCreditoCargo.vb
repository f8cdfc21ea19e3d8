' Builds, signs and stamps a CFDI 4.0 XML for one customer document, identified by its key in
' CLI_EdoCta. One SQL query reads the document header together with the issuing company and branch
' data. When per-article detail rows exist, the function checks that they add up to the header
' subtotal and total. Missing catalog codes come back as the marker 'X' and are collected into one
' error text rather than stopping at the first one. While that text stays empty, the comprobante,
' related CFDIs, emitter, receiver and concepts are fed to a CFDI_x4 object, which writes the file
' that is then stamped and recorded in the database.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Xml

Partial Module CfdiTimbrar

    ''' <summary>
    ''' Returns False when validation finds errors or the XML cannot be created. Returns True once
    ''' the XML has been written and stamping has been attempted, whatever the stamping message
    ''' says.
    ''' </summary>
    Function GeneraXML_NCR_NCAv40(ByVal sMovmiento As String, ByVal sCliente As String, bPruebas As Boolean) As Boolean
        Dim sSql As String = ""
        Dim rTimbrado As SqlDataReader
        Dim PathXML_Base_V4 As String
        Dim BTrasnferencia As Boolean
        Dim DetNotas As DataTable
        ' When the detail table has rows, its rows become the concepts and the grouped tax totals.
        ' Otherwise a single concept is built from the header row.
        DetNotas = NCDetalle.NCD_TraerDetalle(Glb_Id_Empresa, sMovmiento.Trim())
        BTrasnferencia = (DetNotas IsNot Nothing AndAlso DetNotas.Rows.Count > 0)
        Dim sRUTA_DSTC As String = GlbRUTA_ARCHIVOS_SAT
        Dim sFile_cer As String
        Dim sFile_key As String
        Dim sPass_key As String
        Dim DatosNC As String
        sFile_cer = ""
        sFile_key = ""
        sPass_key = ""
        DatosNC = ""
        Dim sMovInternoNC As String = ""
        'variables para el comprobante
        Dim sFolio As String = ""
        Dim dFecha As Date
        Dim sFormaPago As String = ""
        Dim dSubtotal As Double = 0
        Dim dTotal As Double = 0
        Dim sTipoDeComprobante As String
        Dim sMetodoPago As String = ""
        Dim sLugarExpedicion As String = ""
        Dim sExportacion As String = "01"
        Dim sSerieFiscal As String = ""
        Dim sTC As String = ""
        Dim sTfolio As String = ""
        Dim dDescuento As Double = 0
        Dim sMoneda As String = ""
        'Emisor
        Dim sRFC_E As String = ""
        Dim sNombre_E As String = ""
        Dim sRegimen_E As String = ""
        'Receptor
        Dim sRFC_R As String = ""
        Dim sNombre_R As String = ""
        Dim sRegimen_R As String = ""
        Dim sUsoCfdi As String = ""
        Dim sCPostal_R As String = ""
        Dim sObjImp As String = ""

        'Variable Para el detalle del XML
        Dim iCantidad As Decimal
        Dim sUnidadSat As String
        Dim sUnidadVenta As String = ""
        Dim sConcepto As String = ""
        Dim sIdProdServ As String
        Dim dSubtotalArticulo As Double = 0
        Dim sArticulo As String = ""
        Dim dTotalArticulo As Double = 0
        Dim bHayImpuestoTraslado As Boolean
        Dim dImpuestoTraslado As Double
        'Variables Generales
        Dim sTipoFactor As String
        Dim sTasa As String
        Dim sImpuesto As String = "002"
        'Variables Especificas de Traslado
        Dim dBaseTraslado As Double
        'Variables para Impuesto Retenido
        Dim bHayImpuestoRetenido As Boolean
        Dim dImpuestoRetenido As Double
        'Variables Generales
        Dim sTipoFactorR As String
        Dim sTasaR As String
        Dim sImpuestoR As String = "001"
        'Variables Especificas de Retencion
        Dim dBaseRetenido As Double

        Dim Regla_5Porciento As Boolean
        Dim sRfcTerceros As String = ""
        Dim sNombreTerceros As String = ""
        Dim sRegimenTerceros As String = ""
        Dim sCPostalTerceros As String = ""
        Dim sCuentaPredial As String = ""
        Dim CadenaErrorPagos As String = ""
        Dim CFDI40 As New CFDI_x4
        Dim sInfoAduanera() As String
        Dim UUIDS() As String
        Dim sFacturasPUE As String = ""
        Dim iSi_PPD_FACP As Integer = 0
        Dim iNo_PPD_FACP As Integer = 0

        ' Declarar y definir PathXML_Base
        PathXML_Base_V4 = Path.Combine(Glb_URL_COMPROBANTES.Trim(), "V4", Glb_Id_Empresa)

        ' Every nullable catalog code is coalesced to 'X' so that the validation below can report
        ' it. The query also fabricates one line item: article '000000', quantity 1 and unit
        ' 'ACTIVIDAD'. The tax flags come back as the strings 'TRUE' or 'FALSE'.
        sSql = "   select  F.Cve_Documento , Coalesce((select c_TipoComprobante from Cli_TipoDoctos D Where D.tipo= F.tipoDoc and D.id_empresa=F.id_empresa ),'X') as c_TipoDeComprobante, "
        sSql &= " f.numero as folio ,f.fecha, "
        sSql &= " coalesce(f.c_FormaPago,'X') as c_FormaPago,coalesce(f.c_MetodoPago,'X') as c_MetodoPago  , f.importe as subtotal,f.total,f.tipodoc  as tipodocto, Coalesce(f.NoCtaPago,'')as NoCtaPago   , "
        sSql &= " S.cpostal as c_LugarDeExpedicion, coalesce(E.c_RegimenFiscal,'X') as c_RegimenFiscal, F.SerieFiscal ,F.tcambio,coalesce(F.c_Moneda,'X') as c_Moneda, "
        sSql &= " E.rfc  as RFC_E    , RTRIM(E.EMPRESA) as Nombre_E , RTRIM(F.rfc) as RFC_R, RTRIM(f.Nombre)  as Nombre_R,RTRIM(Coalesce(F.c_RegimenFiscal,'')) as c_RegimenFiscal_R, coalesce(F.c_UsoCFDI,'X') as c_UsoCFDI , "

        sSql &= " Coalesce(f.CPostal_Fiscal,'') as c_CPostal_R,"

        sSql &= " year(f.fecha) as anio,month(f.fecha) as mes,day(f.fecha) as dia   ,"
        sSql &= " '000000' articulo,1 as cantidad,concepto,'ACTIVIDAD' AS unidadvta,0 AS precioventa,coalesce(c_ClaveUnidad,'X') as c_ClaveUnidad , "
        ' For documents whose CveTipoDocto is 'PAGO', the article amount is forced to 0. That
        ' amount also becomes the tax base below.
        sSql &= " coalesce(c_ClaveProdServ,'X') as c_ClaveProdServ ,Case When F.CveTipoDocto ='PAGO' THEN  0 ELSE importe END  ImporteArticulo, case When iva <> 0 then 'TRUE' else 'FALSE' end as  b_t_Impuesto,"
        sSql &= " iva as impuesto, coalesce(c_TipoFactor,'X') as c_TipoFactor,coalesce(c_Tasa,0) as c_Tasa ,coalesce(c_Impuesto,'X') as c_Impuesto, "
        sSql &= " case When c_TasaR <> 0 then 'TRUE' else 'FALSE' end  as  b_r_Impuesto,retencion as impretencion, coalesce(c_TipoFactorR,'X') as c_TipoFactorR,"
        sSql &= " coalesce(c_TasaR,0) as c_TasaR, coalesce(c_ImpuestoR,'X') as c_ImpuestoR ,"
        sSql &= " '01' c_ObjImpuesto "
        sSql &= " From CLI_EdoCta F inner join Gob_empresas  E on E.id_empresa=F.id_empresa "
        sSql &= " inner join Gob_Rel_DirEmpSuc S on S.id_empresa=E.id_empresa and S.id_sucursal=F.id_sucursal"


        sSql &= " Where F.cve_documento=@Cve_Documento"


        ' The document key is passed as a parameter instead of being concatenated into the SQL
        ' text.
        Dim cmdExiste As New SqlCommand(sSql, Glb_cnnServer())
        cmdExiste.Parameters.AddWithValue("@Cve_Documento", sMovmiento.Trim())
        rTimbrado = cmdExiste.ExecuteReader()

        Dim CadenaError As String = ""


        If rTimbrado.HasRows = True Then
            While rTimbrado.Read()


                ' The numbers are appended without padding, so month 3 gives the folder "3", not
                ' "03".
                PathXML_Base_V4 = Path.Combine(PathXML_Base_V4, rTimbrado("anio").ToString(), rTimbrado("mes").ToString(), rTimbrado("dia").ToString())
                'Comprobante
                sMovInternoNC = Trim(rTimbrado("Cve_Documento"))
                sFolio = rTimbrado("folio").ToString().Trim()
                ' This value is replaced by the current time before the comprobante is built, so
                ' the stamped date is not the document date.
                dFecha = FormatDateTime(rTimbrado("Fecha"), DateFormat.GeneralDate)
                sFormaPago = rTimbrado("c_FormaPago").ToString().Trim()
                sMetodoPago = rTimbrado("c_MetodoPago").ToString().Trim()
                dSubtotal = rTimbrado("subtotal")
                dTotal = rTimbrado("Total")
                sTipoDeComprobante = rTimbrado("c_TipoDeComprobante").ToString().Trim()

                sLugarExpedicion = rTimbrado("c_LugarDeExpedicion").ToString().Trim()
                sSerieFiscal = rTimbrado("SerieFiscal").ToString().Trim()
                sTC = rTimbrado("tcambio")
                sTfolio = ""
                dDescuento = 0
                sMoneda = rTimbrado("c_Moneda").ToString().Trim()

                'Emisor
                sRFC_E = rTimbrado("RFC_E").ToString().Trim()
                sNombre_E = VOficina.RazonSocialV4(Trim(rTimbrado("Nombre_E")))
                sRegimen_E = rTimbrado("c_RegimenFiscal").ToString().Trim

                'Receptor
                sRFC_R = rTimbrado("RFC_R").ToString().Trim()
                sNombre_R = VOficina.RazonSocialV4(Trim(rTimbrado("Nombre_R")))
                sRegimen_R = rTimbrado("c_RegimenFiscal_R").ToString().Trim
                sCPostal_R = rTimbrado("c_CPostal_R").ToString().Trim
                sUsoCfdi = rTimbrado("c_UsoCFDI").ToString().Trim()
                sObjImp = rTimbrado("c_ObjImpuesto").ToString


                'Declaracion de Variables para validar los datos en el cfdi 
                If UCase(Trim(sTipoDeComprobante)) = "X" Then
                    CadenaError = CadenaError + " * El CFDI no especifica c_TipoDeComprobante *" + vbLf
                End If
                If UCase(Trim(sFormaPago)) = "X" Then
                    CadenaError = CadenaError + " * El CFDI  no especifica c_FormaPago *" + vbLf
                End If
                If UCase(Trim(sMetodoPago)) = "X" Then
                    CadenaError = CadenaError + " * El CFDI  no especifica c_MetodoPago *" + vbLf
                End If

                If UCase(Trim(sLugarExpedicion)) = "X" Then
                    CadenaError = CadenaError + " * El CFDI  no especifica c_LugarDeExpedicion *" + vbLf
                End If
                If UCase(Trim(sMoneda)) = "X" Then
                    CadenaError = CadenaError + " * El CFDI  no especifica c_Moneda *" + vbLf
                End If
                If UCase(Trim(sRegimen_E)) = "X" Then
                    CadenaError = CadenaError + " * El CFDI  no especifica c_RegimenFiscal *" + vbLf
                End If


                ' The receiver regime is rejected when it is either "X" or "XXX". The query maps a
                ' null receiver regime to an empty string, not to 'X'.
                If UCase(Trim(sRegimen_R)) = "X" Or UCase(Trim(sRegimen_R)) = "XXX" Then
                    CadenaError = CadenaError + " * El CFDI  no especifica c_RegimenFiscal para el Receptor*" + vbLf
                End If
                If UCase(Trim(sUsoCfdi)) = "X" Then
                    CadenaError = CadenaError + " * El CFDI  no especifica c_UsoCFDI *" + vbLf
                End If
                'detalle
                iCantidad = rTimbrado("Cantidad")
                sUnidadSat = rTimbrado("c_ClaveUnidad").ToString().Trim()
                sUnidadVenta = rTimbrado("unidadvta").ToString().Trim()
                sConcepto = rTimbrado("concepto").ToString().Trim()
                sIdProdServ = rTimbrado("c_ClaveProdServ").ToString().Trim()
                dSubtotalArticulo = rTimbrado("subtotal")
                sArticulo = rTimbrado("Articulo").ToString().Trim()
                dTotalArticulo = rTimbrado("ImporteArticulo")

                ' The 'TRUE'/'FALSE' strings from the query are converted to Boolean on
                ' assignment.
                bHayImpuestoTraslado = rTimbrado("b_t_Impuesto")
                dImpuestoTraslado = rTimbrado("impuesto")

                sTipoFactor = rTimbrado("c_TipoFactor")
                sTasa = rTimbrado("c_Tasa")
                sImpuesto = rTimbrado("c_Impuesto")

                ' The transfer and retention bases both equal ImporteArticulo, so a 'PAGO'
                ' document gets a base of 0.
                dBaseTraslado = rTimbrado("ImporteArticulo")

                'Variables Impuesto Retenido
                bHayImpuestoRetenido = rTimbrado("b_r_Impuesto")
                dImpuestoRetenido = rTimbrado("impRetencion")

                sTipoFactorR = rTimbrado("c_TipoFactorR")
                sTasaR = rTimbrado("c_TasaR")
                sImpuestoR = rTimbrado("c_ImpuestoR")

                dBaseRetenido = rTimbrado("ImporteArticulo")


                'Declaracion de Variables para Validar los datos en el cfdi 
                If UCase(Trim(sIdProdServ)) = "X" Then
                    CadenaError = CadenaError + " * Articulo " + sArticulo + " sin c_ClaveProdServ *" + vbLf
                End If
                If UCase(Trim(sUnidadSat)) = "X" Then
                    CadenaError = CadenaError + " * Articulo " + sArticulo + " sin c_ClaveUnidad *" + vbLf
                End If
                ' Without a transfer tax, the fields are cleared so that no values read from the
                ' row reach the builder.
                If Not bHayImpuestoTraslado Then
                    dImpuestoTraslado = 0
                    sTipoFactor = ""
                    sTasa = ""
                    sImpuesto = ""
                    dBaseTraslado = 0
                Else
                    'Variables Generales
                    If UCase(Trim(sTipoFactor)) = "X" Then
                        CadenaError = CadenaError + " * Articulo " + sArticulo + " sin c_TipoFactor *" + vbLf
                    End If
                    If UCase(Trim(sTasa)) = "X" Then
                        CadenaError = CadenaError + " * Articulo " + sArticulo + " sin c_TipoFactor *" + vbLf
                    End If
                    If UCase(Trim(sImpuesto)) = "X" Then
                        CadenaError = CadenaError + " * Articulo " + sArticulo + " sin c_Impuesto *" + vbLf
                    End If

                End If
                ' The same treatment applies to retentions: clear the fields when there are none,
                ' otherwise check each code for the 'X' marker.
                If Not bHayImpuestoRetenido Then
                    dImpuestoRetenido = 0
                    sTipoFactorR = ""
                    sTasaR = ""
                    sImpuestoR = ""
                    dBaseRetenido = 0
                Else
                    If UCase(Trim(sTipoFactorR)) = "X" Then
                        CadenaError = CadenaError + " * Articulo " + sArticulo + " sin c_TipoFactor Retencion *" + vbLf
                    End If
                    If UCase(Trim(sTasaR)) = "X" Then
                        CadenaError = CadenaError + " * Articulo " + sArticulo + " sin c_Tasa Retencion  *" + vbLf
                    End If
                    If UCase(Trim(sImpuestoR)) = "X" Then
                        CadenaError = CadenaError + " * Articulo " + sArticulo + " sin c_Impuesto Retencion *" + vbLf
                    End If
                End If

            End While
        End If
        ' The header reader is closed here, before the related-CFDI query opens its own reader.
        rTimbrado.Close()
        ' ===== Totales del Detalle vs. encabezado del documento =====
        If BTrasnferencia Then
            ' Example: detail importes 100 and 50 with iva 16 and 8 and no retention. They sum to
            ' a subtotal of 150 and a total of 150 + 24 − 0 = 174. Both sums must match the header
            ' values after rounding to 2 decimals.
            Dim dSuma_Det As Double = 0.0
            Dim dIva_Det As Double = 0.0
            Dim dRetener_Det As Double = 0.0
            For Each dr As DataRow In DetNotas.Rows
                dSuma_Det += CDbl(dr("importe"))
                dIva_Det += CDbl(dr("iva"))
                dRetener_Det += CDbl(dr("impRetencion"))
            Next
            If Math.Round(dSuma_Det, 2) <> Math.Round(dSubtotal, 2) Then
                CadenaError &= " * El detalle por articulo suma " & Format(dSuma_Det, "#,##0.00") & " y el documento tiene subtotal " & Format(dSubtotal, "#,##0.00") & ", corrija el detalle antes de timbrar *" & vbLf
            End If
            ' The expected total is the detail importes plus iva minus retention, compared with
            ' the header total.
            If Math.Round((dSuma_Det + dIva_Det) - dRetener_Det, 2) <> Math.Round(dTotal, 2) Then
                CadenaError &= " * El total del detalle por articulo (" & Format((dSuma_Det + dIva_Det) - dRetener_Det, "#,##0.00") & ") no coincide con el total del documento (" & Format(dTotal, "#,##0.00") & ") *" & vbLf
            End If
        End If
        ' The dated folder is created even if errors were collected and no XML is written
        ' afterwards.
        If Not System.IO.Directory.Exists(PathXML_Base_V4) Then
            System.IO.Directory.CreateDirectory(PathXML_Base_V4)
        End If
        'Se crea el XML 
        With CFDI40
            ' The comprobante is stamped with the current time.
            dFecha = FormatDateTime(DateTime.Now, DateFormat.GeneralDate)
            If Len(Trim(CadenaError)) <= 0 Then
                ' The comprobante node is added only when no header or detail error was collected.
                .Comprobante(sSerieFiscal, sFolio, dFecha, sFormaPago, dSubtotal, dTotal, sTipoDeComprobante, sMetodoPago, sLugarExpedicion, sExportacion, sTC, sTfolio, dDescuento, sMoneda, "")
            End If

            ' Num repeats, on each row, the count of related rows for the same document. It is
            ' used to size the UUID array on the first row.
            sSql = "  Select Coalesce(UUID_Rel,'X') as UUID_Rel,Coalesce(c_TipoRelacion,'X') as c_TipoRelacion,"
            sSql = sSql & "  Coalesce((Select Count(c_TipoRelacion)From Cli_CFDI_Relacionados x where x.Cve_Documento=R.Cve_Documento ),0) as Num  "
            sSql = sSql & " From Cli_CFDI_Relacionados R "
            ' Only rows whose document key equals this one are matched.
            sSql = sSql & " Where R.Cve_Documento = @Cve_Documento"

            Dim cmdRelacionados As New SqlCommand(sSql, Glb_cnnServer())
            cmdRelacionados.Parameters.AddWithValue("@Cve_Documento", Trim(sMovInternoNC))
            Dim rRelacionados As SqlDataReader
            rRelacionados = cmdRelacionados.ExecuteReader()
            Regla_5Porciento = False

            Dim iSeleccionladoPasado = 0
            Dim sTipoRelacionPasado = ""
            Dim CadenaERRORRelacionados = ""
            ' This starts with an empty array, so it stays empty when the document has no related
            ' CFDIs.
            ReDim UUIDS(-1)

            If rRelacionados.HasRows = True Then
                While rRelacionados.Read()
                    If iSeleccionladoPasado = 0 Then
                        ' On the first row the array is sized to Num slots. For example, Num = 3
                        ' gives indexes 0 to 2, one for each row read.
                        ReDim UUIDS(CInt(rRelacionados("Num") - 1))
                    End If

                    If UCase(Trim(rRelacionados("UUID_Rel"))) = "X" Then
                        CadenaERRORRelacionados = CadenaERRORRelacionados + " * CFDI Relacionado " + Trim(rRelacionados("UUID_Rel")) + " sin UUID *" + vbLf
                    End If
                    ' Only the first row's c_TipoRelacion is read and validated. Every UUID of the
                    ' document is grouped under that one relation type.
                    If Regla_5Porciento = False Then
                        Regla_5Porciento = True
                        sTipoRelacionPasado = rRelacionados("c_TipoRelacion")
                        If UCase(Trim(sTipoRelacionPasado)) = "X" Then
                            CadenaERRORRelacionados = CadenaERRORRelacionados + " * CFDI Relacionado " + Trim(rRelacionados("UUID_Rel")) + " sin c_TipoRelacion *" + vbLf
                        End If
                    End If
                    UUIDS(iSeleccionladoPasado) = Trim(rRelacionados("UUID_Rel"))
                    ' UUIDs are handed to the builder only while no error exists. Once an error
                    ' appears, later UUIDs are still stored in the array but not added.
                    If Len(Trim(CadenaERRORRelacionados)) <= 0 And Len(Trim(CadenaError)) <= 0 Then
                        .AgregaCFDIRelacionado(UUIDS(iSeleccionladoPasado))
                    End If
                    iSeleccionladoPasado += 1
                End While
                If Len(Trim(CadenaERRORRelacionados)) <= 0 And Len(Trim(CadenaError)) <= 0 Then
                    ' One related-CFDI group is closed here with the relation type taken from the
                    ' first row.
                    .CFDIRelacionados(sTipoRelacionPasado)
                End If

            End If
            rRelacionados.Close()
            rRelacionados = Nothing
            ' Related-CFDI errors are merged into the main error text, so every later check also
            ' covers them.
            CadenaError = CadenaError + CadenaERRORRelacionados

            If Len(Trim(CadenaError)) <= 0 Then

                'Emisor
                .AgregaEmisor(sRFC_E, sNombre_E, sRegimen_E, "")

                'Receptor
                .AgregaReceptor(sUsoCfdi, sRFC_R, sNombre_R, sCPostal_R, sRegimen_R, "", "")

            End If

            'F O R   E A C H

            If Len(Trim(CadenaError)) <= 0 And Len(Trim(CadenaError)) <= 0 Then

                ' Each detail row becomes one concept, with its amounts rounded to 2 decimals
                ' before use.
                If BTrasnferencia Then
                    For Each dr As DataRow In DetNotas.Rows
                        Dim dIvaTasa As Double = Math.Round(CDbl(dr("iva")), 2)
                        Dim dRetTasa As Double = Math.Round(CDbl(dr("impRetencion")), 2)
                        Dim dBaseArt As Double = Math.Round(CDbl(dr("importe")), 2)
                        Dim dDescArt As Double = Math.Round(CDbl(dr("descuento")), 2)
                        ' ObjetoImp is "02" when the row carries either a transfer or a retained
                        ' tax, and "01" otherwise.
                        Dim sObjImp_Art As String = IIf(dIvaTasa <> 0 Or dRetTasa <> 0, "02", "01")
                        If dIvaTasa <> 0 Then
                            ' For every row, its own tax calls are made before its AgregaConcepto
                            ' call. Keep that order when changing the loop.
                            .AgregaImpuestoTrasladoDelProducto(dr("c_Impuesto").ToString().Trim(), dBaseArt, dIvaTasa, dr("c_Tasa"), dr("c_TipoFactor").ToString().Trim())
                        End If
                        If dRetTasa <> 0 Then
                            .AgregaImpuestoRetenidoDelProducto(dr("c_ImpuestoR").ToString().Trim(), dBaseArt, dRetTasa, dr("c_TasaR"), dr("c_TipoFactorR").ToString().Trim())
                        End If
                        ' The unit price is rounded to 6 decimals. The concept amount passed is
                        ' the rounded importe.
                        .AgregaConcepto(dr("c_ClaveProdServ").ToString().Trim(), CDbl(dr("cantidad")), dr("c_ClaveUnidad").ToString().Trim(), dr("unidadvta").ToString().Trim(), dr("concepto").ToString().Trim(), Math.Round(CDbl(dr("precioventa")), 6), dBaseArt, sObjImp_Art, dr("articulo").ToString().Trim(), dDescArt, False, sInfoAduanera, sRfcTerceros, sNombreTerceros, sRegimenTerceros, sCPostalTerceros, sCuentaPredial, Nothing)
                    Next
                Else
                    ' This is the header-only path: one concept whose ObjetoImp becomes "02" if
                    ' either tax flag is set.
                    If bHayImpuestoTraslado Or bHayImpuestoRetenido Then
                        sObjImp = "02"
                    End If
                    If bHayImpuestoTraslado Then
                        .AgregaImpuestoTrasladoDelProducto(sImpuesto, dBaseTraslado, dImpuestoTraslado, sTasa, sTipoFactor)
                    End If
                    If bHayImpuestoRetenido Then
                        .AgregaImpuestoRetenidoDelProducto(sImpuestoR, dBaseRetenido, dImpuestoRetenido, sTasaR, sTipoFactorR)
                    End If
                    .AgregaConcepto(sIdProdServ, iCantidad, sUnidadSat, sUnidadVenta, sConcepto, dSubtotalArticulo, dTotalArticulo, sObjImp, sArticulo, dDescuento, False, sInfoAduanera, sRfcTerceros, sNombreTerceros, sRegimenTerceros, sCPostalTerceros, sCuentaPredial, Nothing)
                End If
            End If
            'F O R   E A C H
            If BTrasnferencia Then
                ' Transfer taxes are grouped by impuesto, tipo factor and tasa joined with "|".
                ' Each key holds {base sum, tax sum}. Example: two rows "002|Tasa|0.16" with bases
                ' 100 and 50 and iva 16 and 8 give {150, 24}.
                Dim dBaseTrasv As New Dictionary(Of String, Double())
                Dim dBaseTret As New Dictionary(Of String, Double())
                For Each dr As DataRow In DetNotas.Rows
                    Dim dIvaTasa As Double = Math.Round(CDbl(dr("iva")), 2)
                    Dim dRetTasa As Double = Math.Round(CDbl(dr("impRetencion")), 2)
                    Dim dBaseArt As Double = Math.Round(CDbl(dr("importe")), 2)
                    If dIvaTasa <> 0 Then
                        ' The tasa is written with Double.ToString, so the key and the value later
                        ' passed to the builder follow the current culture's number format.
                        Dim sKeyKeyv As String = dr("c_Impuesto").ToString().Trim() & "|" & dr("c_TipoFactor").ToString().Trim() & "|" & CDbl(dr("c_Tasa")).ToString()
                        If Not dBaseTrasv.ContainsKey(sKeyKeyv) Then dBaseTrasv.Add(sKeyKeyv, New Double(1) {})
                        dBaseTrasv(sKeyKeyv)(0) += dBaseArt
                        dBaseTrasv(sKeyKeyv)(1) += dIvaTasa
                    End If
                    If dRetTasa <> 0 Then
                        Dim sKeyRet As String = dr("c_ImpuestoR").ToString().Trim()
                        If Not dBaseTret.ContainsKey(sKeyRet) Then dBaseTret.Add(sKeyRet, New Double(1) {})
                        dBaseTret(sKeyRet)(0) += dBaseArt
                        dBaseTret(sKeyRet)(1) += dRetTasa
                    End If
                Next
                ' The split key yields the impuesto, the tipo factor and the tasa. They are passed
                ' in the order impuesto, base, amount, tasa, tipo factor.
                For Each kv As KeyValuePair(Of String, Double()) In dBaseTrasv
                    Dim partes() As String = kv.Key.Split("|"c)
                    .AgregaImpuestoTraslado(partes(0), Math.Round(kv.Value(0), 2), Math.Round(kv.Value(1), 2), partes(2), partes(1), 2)
                Next
                ' Retentions are grouped by impuesto code alone. Only the summed retained amount
                ' is passed.
                For Each kv As KeyValuePair(Of String, Double()) In dBaseTret
                    .AgregaImpuestoRetenido(kv.Key, Math.Round(kv.Value(1), 2), 2)
                Next
            Else
                If bHayImpuestoTraslado Then
                    ' FormatNumber returns text such as "1,234.57" for 1234.567. Assigning that
                    ' text back to a Double leaves a value rounded to 2 decimals.
                    dTotalArticulo = FormatNumber(dTotalArticulo, 2)
                    dImpuestoTraslado = FormatNumber(dImpuestoTraslado, 2)
                    .AgregaImpuestoTraslado(sImpuesto, dTotalArticulo, dImpuestoTraslado, sTasa, sTipoFactor, 2)
                End If
                If bHayImpuestoRetenido Then
                    dImpuestoRetenido = FormatNumber(dImpuestoRetenido, 2)
                    .AgregaImpuestoRetenido(sImpuestoR, dImpuestoRetenido, 2)
                End If
            End If
        End With

        ' The certificate and key files are looked up in a subfolder, named after the company id,
        ' of the SAT files path.
        sRUTA_DSTC = Path.Combine(sRUTA_DSTC.Trim(), Glb_Id_Empresa.Trim())
        sFile_cer = Path.Combine(sRUTA_DSTC, Glb_Archivo_cer)
        sFile_key = Path.Combine(sRUTA_DSTC, Glb_Archivo_key)
        sPass_key = Glb_pass_Key

        Dim CadenaTotalError As String = CadenaError + CadenaErrorPagos

        ' With any collected error, the user sees the whole list and the function ends before any
        ' XML file is created.
        If Len(Trim(CadenaTotalError)) > 0 Then
            MsgBox(CadenaTotalError, MsgBoxStyle.Exclamation, "Se detectaron los siguientes errores :")
            Return False
        Else

            If iSi_PPD_FACP > 0 And iNo_PPD_FACP = 1 Then
                MsgBox("El registro de pago no puede ser timbrado ya que la unica Factura tiene metodo de pago PUE ", MsgBoxStyle.Exclamation, "Informacion de Registro Pago")
                Return False
            ElseIf iSi_PPD_FACP > 0 And iNo_PPD_FACP > 1 Then
                MsgBox("Las Siguientes Facturas tienen metodo de pago PUE y no seran incluidas en el complemento de Pago", MsgBoxStyle.Exclamation, "Informacion de Registro Pago")
                MsgBox(sFacturasPUE, MsgBoxStyle.Exclamation, "Informacion de Registro Pago")
            End If
            ' A fixed CFF legend is attached to every comprobante before the file is written.
            With CFDI40
                .AgregaLeyenda("CFF", "Articulo 29-A Fraccion IX", "Este CFDI ampara operaciones existentes, verdaderas o actos juridicos reales.")
                .AgregaDatosLeyendaFiscal()

                ' The file is named after the document key, in the dated folder. On failure,
                ' DatosNC is what is shown as the error text.
                If (.CreaFacturaXML(Path.Combine(PathXML_Base_V4, sMovmiento.Trim() & ".XML"), sFile_key, sPass_key, sFile_cer, DatosNC, "", "", "")) = False Then
                    MsgBox("Se encontraron los siguientes Errores:" & vbNewLine &
                            DatosNC, MsgBoxStyle.Exclamation)
                    Return False
                Else
                    MsgBox("Se genero el Xml Correctamente, Se procedera a Timbrar el Archivo", MsgBoxStyle.Information)
                    ' Whatever TimbrarXmlv40 returns is shown to the user directly. It does not
                    ' change this function's result.
                    MsgBox(TimbrarXmlv40(False, Path.Combine(PathXML_Base_V4, sMovmiento.Trim() & ".XML")))
                    ' If saving the stamping data to the database fails, the user only gets a
                    ' warning, and the function still returns True.
                    If Not GuardarInfoCFDI(Path.Combine(PathXML_Base_V4, sMovmiento.Trim & ".XML"), sMovmiento.Trim, 1, "", "", "", 0) Then
                        MsgBox("No se pudo Enviar informacion del timbrado a la BD,Revicelo con su administrador del sistema", MsgBoxStyle.Exclamation, "GuardarInfoCFDI ")
                    End If
                    Return True
                End If
            End With
        End If

    End Function
End Module
