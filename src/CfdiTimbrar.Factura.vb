Imports System.Data.SqlClient
Imports System.IO
Imports System.Xml

Partial Module CfdiTimbrar

    ''' <summary>
    ''' Builds, seals and stamps the CFDI 4.0 of one sales invoice (the sale sMovmiento of client
    ''' sCliente), as GeneraXML_NCR_NCAv40 does for account documents: the header comes from the
    ''' invoice's row in CLI_EdoCta (Cve_Documento = movement + client), one concept per line of
    ''' FacturasDet with its taxes, grouped by tax at the end. Returns False after showing a message
    ''' when validation or XML creation fails, True once the XML is created. bPruebas is not read
    ''' here (stamping goes through TimbrarXmlv40(False, ...) as in its siblings).
    ''' </summary>
    Function GeneraXML_Factura_v40(ByVal sMovmiento As String, ByVal sCliente As String, ByVal bPruebas As Boolean) As Boolean
        Dim sSql As String = ""
        Dim rTimbrado As SqlDataReader
        Dim PathXML_Base_V4 As String
        Dim DetFactura As New DataTable
        ' The key is the trimmed movement followed by the trimmed client, so movement "F123" and
        ' client "C45" give "F123C45". It selects the header row and the related CFDI, names the
        ' XML file and is passed to GuardarInfoCFDI.
        Dim sCve_Documento As String = sMovmiento.Trim() & sCliente.Trim()
        Dim sRUTA_DSTC As String = GlbRUTA_ARCHIVOS_SAT
        Dim sFile_cer As String = ""
        Dim sFile_key As String = ""
        Dim sPass_key As String = ""
        ' DatosFac is passed to CreaFacturaXML, and its text is what the user sees when that call
        ' returns False.
        Dim DatosFac As String = ""
        'variables para el comprobante
        Dim sFolio As String = ""
        Dim dFecha As Date
        Dim sFormaPago As String = ""
        Dim dSubtotal As Double = 0
        Dim dTotal As Double = 0
        Dim sTipoDeComprobante As String = ""
        Dim sMetodoPago As String = ""
        Dim sLugarExpedicion As String = ""
        Dim sExportacion As String = "01"
        Dim sSerieFiscal As String = ""
        Dim sTC As String = ""
        Dim sTfolio As String = ""
        ' The discount is not read from the header. It is summed from the detail lines and then
        ' passed to Comprobante.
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
        ' sInfoAduanera stays Nothing and is passed unchanged to every concept.
        Dim sInfoAduanera() As String = Nothing
        Dim UUIDS() As String
        Dim CFDI40 As New CFDI_x4
        Dim CadenaError As String = ""

        ' Folders for the date of the invoice are appended to this base path once the header row
        ' is read.
        PathXML_Base_V4 = Path.Combine(Glb_URL_COMPROBANTES.Trim(), "V4", Glb_Id_Empresa)

        ' Header: the same fields and 'X' markers as the account documents read from CLI_EdoCta.
        sSql = "   select  F.Cve_Documento , Coalesce((select c_TipoComprobante from Cli_TipoDoctos D Where D.tipo= F.tipoDoc and D.id_empresa=F.id_empresa ),'X') as c_TipoDeComprobante, "
        sSql &= " f.numero as folio ,f.fecha, "
        sSql &= " coalesce(f.c_FormaPago,'X') as c_FormaPago,coalesce(f.c_MetodoPago,'X') as c_MetodoPago  , f.importe as subtotal,f.total, "
        sSql &= " S.cpostal as c_LugarDeExpedicion, coalesce(E.c_RegimenFiscal,'X') as c_RegimenFiscal, F.SerieFiscal ,F.tcambio,coalesce(F.c_Moneda,'X') as c_Moneda, "
        sSql &= " E.rfc  as RFC_E    , RTRIM(E.EMPRESA) as Nombre_E , RTRIM(F.rfc) as RFC_R, RTRIM(f.Nombre)  as Nombre_R,RTRIM(Coalesce(F.c_RegimenFiscal,'')) as c_RegimenFiscal_R, coalesce(F.c_UsoCFDI,'X') as c_UsoCFDI , "
        sSql &= " Coalesce(f.CPostal_Fiscal,'') as c_CPostal_R,"
        sSql &= " year(f.fecha) as anio,month(f.fecha) as mes,day(f.fecha) as dia "
        sSql &= " From CLI_EdoCta F inner join Gob_empresas  E on E.id_empresa=F.id_empresa "
        sSql &= " inner join Gob_Rel_DirEmpSuc S on S.id_empresa=E.id_empresa and S.id_sucursal=F.id_sucursal"
        sSql &= " Where F.cve_documento=@Cve_Documento"

        Dim cmdExiste As New SqlCommand(sSql, Glb_cnnServer())
        cmdExiste.Parameters.AddWithValue("@Cve_Documento", sCve_Documento)
        rTimbrado = cmdExiste.ExecuteReader()
        If rTimbrado.HasRows = True Then
            While rTimbrado.Read()
                ' Year, month and day come from integers, so month 3 and day 5 become folders "3"
                ' and "5", not "03" and "05".
                PathXML_Base_V4 = Path.Combine(PathXML_Base_V4, rTimbrado("anio").ToString(), rTimbrado("mes").ToString(), rTimbrado("dia").ToString())
                sFolio = rTimbrado("folio").ToString().Trim()
                sFormaPago = rTimbrado("c_FormaPago").ToString().Trim()
                sMetodoPago = rTimbrado("c_MetodoPago").ToString().Trim()
                dSubtotal = rTimbrado("subtotal")
                dTotal = rTimbrado("Total")
                sTipoDeComprobante = rTimbrado("c_TipoDeComprobante").ToString().Trim()
                sLugarExpedicion = rTimbrado("c_LugarDeExpedicion").ToString().Trim()
                sSerieFiscal = rTimbrado("SerieFiscal").ToString().Trim()
                sTC = rTimbrado("tcambio")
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

                ' Each check only appends to CadenaError and none returns early. The user
                ' therefore sees every missing code in one message.
                If UCase(Trim(sTipoDeComprobante)) = "X" Then CadenaError &= " * El CFDI no especifica c_TipoDeComprobante *" + vbLf
                If UCase(Trim(sFormaPago)) = "X" Then CadenaError &= " * El CFDI  no especifica c_FormaPago *" + vbLf
                If UCase(Trim(sMetodoPago)) = "X" Then CadenaError &= " * El CFDI  no especifica c_MetodoPago *" + vbLf
                If UCase(Trim(sMoneda)) = "X" Then CadenaError &= " * El CFDI  no especifica c_Moneda *" + vbLf
                If UCase(Trim(sRegimen_E)) = "X" Then CadenaError &= " * El CFDI  no especifica c_RegimenFiscal *" + vbLf
                ' The receiver's regime was coalesced to an empty string rather than 'X', so this
                ' test only catches stored values 'X' or 'XXX'.
                If UCase(Trim(sRegimen_R)) = "X" Or UCase(Trim(sRegimen_R)) = "XXX" Then
                    CadenaError &= " * El CFDI  no especifica c_RegimenFiscal para el Receptor*" + vbLf
                End If
                If UCase(Trim(sUsoCfdi)) = "X" Then CadenaError &= " * El CFDI  no especifica c_UsoCFDI *" + vbLf
            End While
        Else
            ' When no header row exists, the header variables keep their initial values. The
            ' function still returns False at the error check further on.
            CadenaError &= " * El documento " & sCve_Documento & " no existe en el estado de cuenta *" + vbLf
        End If
        rTimbrado.Close()

        ' Lines of the invoice, with their SAT codes and taxes (iva/retencion are rates, impuesto
        ' and impretencion their amounts).
        sSql = " Select fd.articulo, fd.concepto, fd.unidadvta, fd.cantidad, fd.precioventa, fd.importe, coalesce(fd.descuento,0) as descuento,"
        sSql &= " coalesce(fd.impuesto,0) as impuesto, coalesce(fd.impretencion,0) as impretencion,"
        sSql &= " coalesce(fd.c_ClaveUnidad,'X') as c_ClaveUnidad, coalesce(fd.c_ClaveProdServ,'X') as c_ClaveProdServ,"
        sSql &= " coalesce(fd.c_Impuesto,'X') as c_Impuesto, coalesce(fd.c_TipoFactor,'X') as c_TipoFactor, coalesce(fd.c_Tasa,0) as c_Tasa,"
        sSql &= " coalesce(fd.c_ImpuestoR,'X') as c_ImpuestoR, coalesce(fd.c_TipoFactorR,'X') as c_TipoFactorR, coalesce(fd.c_TasaR,0) as c_TasaR"
        sSql &= " from FacturasDet fd where fd.movimiento = @Movimiento and fd.id_empresa = @IdEmpresa"
        Dim cmdDetalle As New SqlCommand(sSql, Glb_cnnServer())
        cmdDetalle.Parameters.AddWithValue("@Movimiento", sMovmiento.Trim())
        cmdDetalle.Parameters.AddWithValue("@IdEmpresa", Glb_Id_Empresa)
        Using rDetalle As SqlDataReader = cmdDetalle.ExecuteReader()
            ' The rows are loaded into a DataTable because they are walked twice: once to validate
            ' and total them, and again to build the concepts.
            DetFactura.Load(rDetalle)
        End Using
        If DetFactura.Rows.Count = 0 Then
            CadenaError &= " * El documento " & sMovmiento.Trim() & " no tiene articulos *" + vbLf
        End If
        Dim dSuma_Det As Double = 0.0
        Dim dIva_Det As Double = 0.0
        Dim dRetener_Det As Double = 0.0
        For Each dr As DataRow In DetFactura.Rows
            Dim sArticulo As String = dr("articulo").ToString().Trim()
            If UCase(Trim(dr("c_ClaveProdServ"))) = "X" Then CadenaError &= " * Articulo " + sArticulo + " sin c_ClaveProdServ *" + vbLf
            If UCase(Trim(dr("c_ClaveUnidad"))) = "X" Then CadenaError &= " * Articulo " + sArticulo + " sin c_ClaveUnidad *" + vbLf
            ' The tax and factor codes are required only when the line carries a nonzero tax
            ' amount. The retention codes on the next check follow the same rule.
            If CDbl(dr("impuesto")) <> 0 And (UCase(Trim(dr("c_Impuesto"))) = "X" Or UCase(Trim(dr("c_TipoFactor"))) = "X") Then
                CadenaError &= " * Articulo " + sArticulo + " sin c_Impuesto / c_TipoFactor *" + vbLf
            End If
            If CDbl(dr("impretencion")) <> 0 And (UCase(Trim(dr("c_ImpuestoR"))) = "X" Or UCase(Trim(dr("c_TipoFactorR"))) = "X") Then
                CadenaError &= " * Articulo " + sArticulo + " sin c_Impuesto / c_TipoFactor Retencion *" + vbLf
            End If
            ' These sums are not rounded. Rounding is applied only when they are compared with the
            ' header.
            dSuma_Det += CDbl(dr("importe"))
            dDescuento += CDbl(dr("descuento"))
            dIva_Det += CDbl(dr("impuesto"))
            dRetener_Det += CDbl(dr("impretencion"))
        Next
        ' ===== Totales del Detalle vs. encabezado del documento =====
        If DetFactura.Rows.Count > 0 And Len(Trim(CadenaError)) <= 0 Then
            If Math.Round(dSuma_Det, 2) <> Math.Round(dSubtotal, 2) Then
                CadenaError &= " * El detalle por articulo suma " & Format(dSuma_Det, "#,##0.00") & " y el documento tiene subtotal " & Format(dSubtotal, "#,##0.00") & " *" & vbLf
            End If
            If Math.Round((dSuma_Det - dDescuento + dIva_Det) - dRetener_Det, 2) <> Math.Round(dTotal, 2) Then
                CadenaError &= " * El total del detalle por articulo (" & Format((dSuma_Det - dDescuento + dIva_Det) - dRetener_Det, "#,##0.00") & ") no coincide con el total del documento (" & Format(dTotal, "#,##0.00") & ") *" & vbLf
            End If
        End If

        ' Returning here happens before any folder or XML is created.
        If Len(Trim(CadenaError)) > 0 Then
            MsgBox(CadenaError, MsgBoxStyle.Exclamation, "Se detectaron los siguientes errores :")
            Return False
        End If

        ' The date folder is created only after validation passes.
        If Not System.IO.Directory.Exists(PathXML_Base_V4) Then
            System.IO.Directory.CreateDirectory(PathXML_Base_V4)
        End If
        'Se crea el XML
        With CFDI40
            ' The issue date is the current time, not the invoice's fecha. FormatDateTime returns
            ' text, which is converted back to a Date here.
            dFecha = FormatDateTime(DateTime.Now, DateFormat.GeneralDate)
            ' The subtotal and total passed here come from the header, while the discount comes
            ' from the summed detail lines.
            .Comprobante(sSerieFiscal, sFolio, dFecha, sFormaPago, dSubtotal, dTotal, sTipoDeComprobante, sMetodoPago, sLugarExpedicion, sExportacion, sTC, sTfolio, dDescuento, sMoneda, "")

            ' CFDI relacionados (sustitucion, anticipos ...) of this invoice, as in its siblings.
            sSql = "  Select Coalesce(UUID_Rel,'X') as UUID_Rel,Coalesce(c_TipoRelacion,'X') as c_TipoRelacion"
            sSql &= " From Cli_CFDI_Relacionados R Where R.Cve_Documento = @Cve_Documento"
            Dim cmdRelacionados As New SqlCommand(sSql, Glb_cnnServer())
            cmdRelacionados.Parameters.AddWithValue("@Cve_Documento", sCve_Documento)
            Dim sTipoRelacion As String = ""
            ' The array starts empty with Length 0, so the related-CFDI node below is added only
            ' when at least one row was read.
            ReDim UUIDS(-1)
            Using rRelacionados As SqlDataReader = cmdRelacionados.ExecuteReader()
                While rRelacionados.Read()
                    If UCase(Trim(rRelacionados("UUID_Rel"))) = "X" Then CadenaError &= " * CFDI Relacionado sin UUID *" + vbLf
                    ' Only the first row's relation type is kept, and every UUID is grouped under
                    ' it. Because of this, a first type of 'X' is reported again on every later
                    ' row.
                    If sTipoRelacion = "" Then sTipoRelacion = Trim(rRelacionados("c_TipoRelacion"))
                    If UCase(sTipoRelacion) = "X" Then CadenaError &= " * CFDI Relacionado " + Trim(rRelacionados("UUID_Rel")) + " sin c_TipoRelacion *" + vbLf
                    ' The array grows by one element for each related row, and the trimmed UUID is
                    ' placed in the new last slot.
                    ReDim Preserve UUIDS(UUIDS.Length)
                    UUIDS(UUIDS.Length - 1) = Trim(rRelacionados("UUID_Rel"))
                End While
            End Using
            ' An error here returns False with CFDI40 only partly filled. No file has been written
            ' at this point.
            If Len(Trim(CadenaError)) > 0 Then
                MsgBox(CadenaError, MsgBoxStyle.Exclamation, "Se detectaron los siguientes errores :")
                Return False
            End If
            If UUIDS.Length > 0 Then
                For Each sUUID As String In UUIDS
                    .AgregaCFDIRelacionado(sUUID)
                Next
                .CFDIRelacionados(sTipoRelacion)
            End If

            .AgregaEmisor(sRFC_E, sNombre_E, sRegimen_E, "")
            .AgregaReceptor(sUsoCfdi, sRFC_R, sNombre_R, sCPostal_R, sRegimen_R, "", "")

            ' Each dictionary value is a two-element array: index 0 holds the summed base and
            ' index 1 holds the summed tax amount.
            Dim dBaseTrasv As New Dictionary(Of String, Double())
            Dim dBaseTret As New Dictionary(Of String, Double())
            For Each dr As DataRow In DetFactura.Rows
                Dim dIvaArt As Double = Math.Round(CDbl(dr("impuesto")), 2)
                Dim dRetArt As Double = Math.Round(CDbl(dr("impretencion")), 2)
                Dim dImporteArt As Double = Math.Round(CDbl(dr("importe")), 2)
                Dim dDescArt As Double = Math.Round(CDbl(dr("descuento")), 2)
                ' The base is the rounded importe minus the rounded discount, so importe 100 with
                ' discount 10 gives a base of 90.
                Dim dBaseArt As Double = Math.Round(dImporteArt - dDescArt, 2)
                ' "02" is chosen when the line has any transferred or withheld tax, and "01"
                ' otherwise.
                Dim sObjImp_Art As String = IIf(dIvaArt <> 0 Or dRetArt <> 0, "02", "01")
                If dIvaArt <> 0 Then
                    .AgregaImpuestoTrasladoDelProducto(dr("c_Impuesto").ToString().Trim(), dBaseArt, dIvaArt, dr("c_Tasa"), dr("c_TipoFactor").ToString().Trim())
                    Dim sKey As String = dr("c_Impuesto").ToString().Trim() & "|" & dr("c_TipoFactor").ToString().Trim() & "|" & CDbl(dr("c_Tasa")).ToString()
                    If Not dBaseTrasv.ContainsKey(sKey) Then dBaseTrasv.Add(sKey, New Double(1) {})
                    dBaseTrasv(sKey)(0) += dBaseArt
                    dBaseTrasv(sKey)(1) += dIvaArt
                End If
                If dRetArt <> 0 Then
                    .AgregaImpuestoRetenidoDelProducto(dr("c_ImpuestoR").ToString().Trim(), dBaseArt, dRetArt, dr("c_TasaR"), dr("c_TipoFactorR").ToString().Trim())
                    ' Withholdings are grouped by tax code alone. Their base is summed, but only
                    ' the amount at index 1 is passed on at the summary stage.
                    Dim sKeyRet As String = dr("c_ImpuestoR").ToString().Trim()
                    If Not dBaseTret.ContainsKey(sKeyRet) Then dBaseTret.Add(sKeyRet, New Double(1) {})
                    dBaseTret(sKeyRet)(0) += dBaseArt
                    dBaseTret(sKeyRet)(1) += dRetArt
                End If
                ' The unit price is rounded to 6 decimals, while the importe and discount were
                ' rounded to 2 above.
                .AgregaConcepto(dr("c_ClaveProdServ").ToString().Trim(), CDbl(dr("cantidad")), dr("c_ClaveUnidad").ToString().Trim(), dr("unidadvta").ToString().Trim(), dr("concepto").ToString().Trim(), Math.Round(CDbl(dr("precioventa")), 6), dImporteArt, sObjImp_Art, dr("articulo").ToString().Trim(), dDescArt, False, sInfoAduanera, "", "", "", "", "", Nothing)
            Next
            ' Split restores the parts of the key: index 0 is the tax code, index 1 the factor
            ' type and index 2 the rate. Note that the rate is passed before the factor type.
            For Each kv As KeyValuePair(Of String, Double()) In dBaseTrasv
                Dim partes() As String = kv.Key.Split("|"c)
                .AgregaImpuestoTraslado(partes(0), Math.Round(kv.Value(0), 2), Math.Round(kv.Value(1), 2), partes(2), partes(1), 2)
            Next
            For Each kv As KeyValuePair(Of String, Double()) In dBaseTret
                .AgregaImpuestoRetenido(kv.Key, Math.Round(kv.Value(1), 2), 2)
            Next

            ' The same fixed legend is added to every invoice.
            .AgregaLeyenda("CFF", "Articulo 29-A Fraccion IX", "Este CFDI ampara operaciones existentes, verdaderas o actos juridicos reales.")
            .AgregaDatosLeyendaFiscal()
        End With

        ' The certificate and key are taken from a folder per company under the SAT files path.
        sRUTA_DSTC = Path.Combine(sRUTA_DSTC.Trim(), Glb_Id_Empresa.Trim())
        sFile_cer = Path.Combine(sRUTA_DSTC, Glb_Archivo_cer)
        sFile_key = Path.Combine(sRUTA_DSTC, Glb_Archivo_key)
        sPass_key = Glb_pass_Key

        ' The XML is written to the date folder under the document key, for example "F123C45.XML".
        Dim sRutaXml As String = Path.Combine(PathXML_Base_V4, sCve_Documento & ".XML")
        ' Sealing needs the key file, its password and the certificate. On failure the text in
        ' DatosFac is shown and nothing is stamped.
        If CFDI40.CreaFacturaXML(sRutaXml, sFile_key, sPass_key, sFile_cer, DatosFac, "", "", "") = False Then
            MsgBox("Se encontraron los siguientes Errores:" & vbNewLine & DatosFac, MsgBoxStyle.Exclamation)
            Return False
        End If
        MsgBox("Se genero el Xml Correctamente, Se procedera a Timbrar el Archivo", MsgBoxStyle.Information)
        ' The stamping result is only displayed. The function goes on to GuardarInfoCFDI and
        ' returns True whatever that text says.
        MsgBox(TimbrarXmlv40(False, sRutaXml))
        ' A failure to save the stamp data only shows a warning, and the function still returns
        ' True.
        If Not GuardarInfoCFDI(sRutaXml, sCve_Documento, 1, "", "", "", 0) Then
            MsgBox("No se pudo Enviar informacion del timbrado a la BD,Revicelo con su administrador del sistema", MsgBoxStyle.Exclamation, "GuardarInfoCFDI ")
        End If
        Return True
    End Function
End Module
