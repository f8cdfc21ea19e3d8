' Builds, signs and stamps the CFDI payment receipt XML for one payment movement, reading every
' value from stored procedures and one direct query. The header row from CFDI_SP_ReporteCFDI_PAGOS
' is copied into locals while missing catalog keys, which come back as "X", are gathered as error
' text. The CFDI_x4 object oComp then receives the header, related CFDIs, emitter and receiver,
' one concept, payment totals, each paid invoice with its taxes, payment-level taxes and the
' payment itself. If any error text was gathered, nothing is written and False is returned.
' Otherwise the XML is signed with the company's certificate and key, checked for invoices that
' are not PPD, stamped, and saved back to the database.
Imports System.Xml
Imports System.Web
Imports itextSharp.text.pdf
Imports System.IO
Imports System.Xml.XPath
Imports System.Data.SqlClient
Imports ThoughtWorks.QRCode
Imports System.Drawing.Imaging

Partial Module CfdiTimbrar



    ''' <summary>
    ''' Returns False when validation text exists, when CreaFacturaXML fails, or when any paid
    ''' invoice is not PPD. Returns True once stamping has been attempted, even if GuardarInfoCFDI
    ''' then fails, because that case only shows a warning. Every outcome is also reported to the
    ''' user through MsgBox.
    ''' </summary>
    Function GeneraXML_Pagos_v40(ByVal sMovmiento As String, ByVal sCliente As String, ByVal bPruebas As Boolean) As Boolean

        Dim RutaArchivos_pagos As String = NetVariables.GlbRUTA_ARCHIVOS_SAT
        Dim certificado As String = ""
        Dim rutaprivada As String = ""
        Dim passprivada As String = ""

        Dim sFechaComp As Date
        Dim sFechaEmision As String

        Dim sFormaPago As String = ""
        Dim sLugarExpedicion As String = ""
        Dim dSubTotal As Double
        Dim dDescuento As Double
        Dim sTipoCambio As String = ""
        Dim dTotal As Double
        Dim sMoneda As String = ""
        Dim lDecMoneda As Integer
        Dim sTipoDeComprobante As String
        Dim sMetodoDePago As String = ""
        Dim sSerieFiscal As String = ""
        Dim sNoFactura As String = ""
        Dim sIdDocumento As String = ""
        Dim sCveMoneda As String = ""
        Dim sCfdi_MetodoDePago As String = "01"
        Dim sCuentaBanco_dest As String
        Dim sRfcBanco_dest As String

        Dim sCuentaBanco_Ord As String
        Dim sRfcBanco_Ord As String
        Dim sConfirmacion As String = ""
        Dim sFolio As String

        Dim sRfc_E As String = ""
        Dim sNombre_E As String = ""
        Dim sRegimenFiscal_E As String = ""
        Dim sRfc_R As String = ""
        Dim sNombre_R As String = ""
        Dim sUsoCfdi As String = ""
        Dim sRegimenFiscal_R As String = ""
        Dim sDomicilioFiscal_R As String = ""

        Dim dBaseIva16 As Double
        Dim dImpuestoIva16 As Double
        Dim dBaseIva8 As Double
        Dim dImpuestoIva8 As Double
        Dim dBaseIva0 As Double
        Dim dImpuestoIva0 As Double
        Dim dBaseIvaExento As Double

        Dim sCantidad As Decimal
        Dim sClaveUnidad As String
        Dim sUnidad As String = ""
        Dim sConcepto As String = ""
        Dim sClaveProdServ As String
        Dim dValorUnitario As Double
        Dim sNomArticulo As String = ""
        Dim dImporte As Double
        Dim s_t_Impuesto As Boolean
        Dim dImpuestoIvaLinea As Double
        Dim sTipofactor As String
        Dim dTasaCuota As String
        Dim sImposto As String = "002"
        Dim dImporteArt As Double
        Dim s_r_Impuesto As Boolean
        Dim dImpuestoRetenidoLinea As Double
        Dim sTipofactorR As String
        Dim dTasaCuotaR As String
        Dim sImpostoR As String = "001"

        Dim sErroresTimbrado As String = ""

        Dim sRutaXML As String
        Dim dTipoCambio = 0.0
        Dim sEmailEmisor As String = ""

        Dim sSQL As String

        Dim sRetencionISR As Double
        Dim sRetencionIEPS As Double
        Dim dTotalRetenciones As Double
        Dim dTotalImpuestos As Double

        Dim sCampoDomiciliacion As String = ""

        Dim sCuenta = ""
        Dim sCtaPagoDestino = ""

        Dim sID = ""

        Dim cve_lote = ""

        Dim sCuentas = ""

        Dim aCfdiRelacionados() As String
        Dim aMovimientosConceptos() As String

        Dim sErroresRelacionado As String = ""
        Dim sErroresValidacion As String = ""

        Dim oComp As New CFDI_x4

        Dim sXSerieFolioDr As String = ""
        Dim lConDia As Integer = 0
        Dim lCondr As Integer = 0

        ' Comprobantes root, then V4, then the company id; each report row below appends its year,
        ' month and day folders.
        sRutaXML = Path.Combine(NetVariables.Glb_URL_COMPROBANTES.Trim, "V4", NetVariables.Glb_Id_Empresa)

        ' Each column read overwrites the same locals, so when several rows come back the last row
        ' supplies the values, while validation messages from every row accumulate.
        Dim DrReporte = Conexiones.CFDI_SP_ReporteCFDI_PAGOS(sMovmiento.Trim)
        Dim sObjImpuesto As String = ""
        If DrReporte.HasRows Then
            While DrReporte.Read

                sRutaXML = Path.Combine(sRutaXML, DrReporte("anio").ToString(), DrReporte("mes").ToString(), DrReporte("dia").ToString())

                sIdDocumento = Trim(DrReporte("Cve_Documento"))
                sNoFactura = DrReporte("folio").ToString.Trim
                ' sFechaComp is the payment date and later goes to AgregaPago; the emission date
                ' is the current time and is taken again just before Comprobante is built.
                sFechaComp = FormatDateTime(DrReporte("Fecha"), DateFormat.GeneralDate)
                sFechaEmision = FormatDateTime(Date.Now, DateFormat.GeneralDate)

                sFormaPago = DrReporte("c_FormaPago").ToString.Trim
                sMetodoDePago = ""
                dDescuento = 0.0
                dSubTotal = 0.0
                ' The receipt's subtotal and discount are forced to zero and the header currency
                ' is "XXX"; the real amount (dTotal) and currency (sMoneda) travel only in the
                ' payment node through AgregaPago.
                dTotal = DrReporte("Total")
                sTipoDeComprobante = DrReporte("c_TipoDeComprobante").ToString.Trim

                sLugarExpedicion = DrReporte("c_LugarDeExpedicion").ToString.Trim
                sSerieFiscal = DrReporte("SerieFiscal").ToString.Trim
                sTipoCambio = DrReporte("tcambio")

                sEmailEmisor = "0"
                sCampoDomiciliacion = ""
                dTipoCambio = 0.0
                sCveMoneda = "XXX"


                ' The beneficiary account is kept only for these payment form codes; an account of
                ' "0" or blank also clears the bank RFC, so an RFC is never sent without its
                ' account.
                Select Case sFormaPago

                    Case "02", "03", "04", "05", "28", "29", "99"
                        sCuentaBanco_dest = DrReporte("CtaDestino").ToString.Trim
                        sRfcBanco_dest = DrReporte("RfcBancoDestino").ToString.Trim

                        If sCuentaBanco_dest = "0" Or (String.IsNullOrWhiteSpace(sCuentaBanco_dest) = True) Then
                            sCuentaBanco_dest = ""
                            sRfcBanco_dest = ""
                        End If
                    Case Else
                        sCuentaBanco_dest = ""
                        sRfcBanco_dest = ""


                End Select


                sMoneda = DrReporte("c_Moneda").ToString.Trim

                If (sMoneda = "MXN") Then lDecMoneda = 1 Else lDecMoneda = 0


                ' Same rule for the ordering account, except that code "06" also keeps it here.
                Select Case sFormaPago

                    Case "02", "03", "04", "05", "06", "28", "29", "99"
                        sCuentaBanco_Ord = DrReporte("CtaOrdenante").ToString
                        sRfcBanco_Ord = DrReporte("RFCBancoOrdenante").ToString

                        If sCuentaBanco_Ord = "0" Or (String.IsNullOrWhiteSpace(sCuentaBanco_Ord) = True) Then
                            sCuentaBanco_Ord = ""
                            sRfcBanco_Ord = ""
                        End If
                    Case Else
                        sCuentaBanco_Ord = ""
                        sRfcBanco_Ord = ""
                End Select


                sObjImpuesto = DrReporte("c_ObjImpuesto").ToString
                sRfc_E = DrReporte("RFC_E").ToString.Trim
                sNombre_E = VOficina.RazonSocialV4(Trim(DrReporte("Nombre_E")))

                sRegimenFiscal_E = DrReporte("c_RegimenFiscal").ToString.Trim

                sRfc_R = DrReporte("RFC_R").ToString.Trim
                sNombre_R = VOficina.RazonSocialV4(Trim(DrReporte("Nombre_R")))

                sRegimenFiscal_R = DrReporte("c_RegimenFiscal_R").ToString.Trim
                ' The receiver's postal code is passed to AgregaReceptor as the receiver's fiscal
                ' address.
                sDomicilioFiscal_R = DrReporte("c_CPostal_R")
                sUsoCfdi = DrReporte("c_UsoCFDI").ToString.Trim

                ' These aggregate totals are passed unchanged to AgregaPagoTotales; they are not
                ' recomputed from the per-invoice taxes read later.
                dTotalRetenciones = DrReporte("TotalRetencionesIVAPago")
                sRetencionISR = DrReporte("TotalRetencionesISRPago")
                sRetencionIEPS = DrReporte("TotalRetencionesIEPSPago")
                dBaseIva16 = DrReporte("TotalTrasladosBaseIVA16Pago")
                dImpuestoIva16 = DrReporte("TotalTrasladosImpuestoIVA16Pago")
                dBaseIva8 = DrReporte("TotalTrasladosBaseIVA8Pago")
                dImpuestoIva8 = DrReporte("TotalTrasladosImpuestoIVA8Pago")
                dBaseIva0 = DrReporte("TotalTrasladosBaseIVA0Pago")
                dImpuestoIva0 = DrReporte("TotalTrasladosImpuestoIVA0Pago")

                dBaseIvaExento = DrReporte("TotalTrasladosBaseIVAExentoPago")

                dTotalImpuestos = DrReporte("t_Total")

                ' "X" is what the report returns for a missing catalog key; each hit adds a line
                ' to sErroresValidacion, and any non-blank text there blocks every later building
                ' step and ends in a False return.
                If UCase(Trim(sTipoDeComprobante)) = "X" Then
                    sErroresValidacion = sErroresValidacion & " * El CFDI no especifica c_TipoDeComprobante *" & vbLf
                End If
                If UCase(Trim(sFormaPago)) = "X" Then
                    sErroresValidacion = sErroresValidacion & " * El CFDI  no especifica c_FormaPago *" & vbLf
                End If
                If UCase(Trim(sLugarExpedicion)) = "X" Then
                    sErroresValidacion = sErroresValidacion & " * El CFDI  no especifica c_LugarDeExpedicion *" & vbLf
                End If

                If UCase(Trim(sRegimenFiscal_E)) = "X" Then
                    sErroresValidacion = sErroresValidacion & " * El CFDI  no especifica c_RegimenFiscal *" & vbLf
                End If
                If UCase(Trim(sUsoCfdi)) = "X" Then
                    sErroresValidacion = sErroresValidacion & " * El CFDI  no especifica c_UsoCFDI *" & vbLf
                End If

                sCantidad = DrReporte("Cantidad")
                sClaveUnidad = DrReporte("c_ClaveUnidad").ToString.Trim
                sUnidad = DrReporte("unidadvta").ToString.Trim
                sConcepto = DrReporte("concepto").ToString.Trim
                sClaveProdServ = DrReporte("c_ClaveProdServ").ToString.Trim

                ' Unit value and amount both come from ImporteArticulo, so the single concept
                ' carries the same figure in both fields.
                dValorUnitario = DrReporte("ImporteArticulo")

                sNomArticulo = DrReporte("Articulo").ToString.Trim
                dImporte = DrReporte("ImporteArticulo")

                s_t_Impuesto = DrReporte("b_t_Impuesto")
                dImpuestoIvaLinea = DrReporte("impuesto")
                sTipofactor = DrReporte("c_TipoFactor")
                dTasaCuota = DrReporte("c_Tasa")
                sImposto = DrReporte("c_Impuesto")
                dImporteArt = DrReporte("ImporteArticulo")

                s_r_Impuesto = DrReporte("b_r_Impuesto")
                dImpuestoRetenidoLinea = DrReporte("impRetencion")
                sTipofactorR = DrReporte("c_TipoFactorR")
                dTasaCuotaR = DrReporte("c_TasaR")
                sImpostoR = DrReporte("c_ImpuestoR")
                dImporteArt = DrReporte("ImporteArticulo")

                If UCase(Trim(sClaveProdServ)) = "X" Then
                    sErroresValidacion = sErroresValidacion & " * Articulo " & sNomArticulo & " sin c_ClaveProdServ *" & vbLf

                End If

                If UCase(Trim(sClaveUnidad)) = "X" Then
                    sErroresValidacion = sErroresValidacion & " * Articulo " & sNomArticulo & " sin c_ClaveUnidad *" & vbLf

                End If
                ' With no transferred tax on the line, its factor, rate and tax code are blanked
                ' so their "X" checks are skipped; only taxed lines are validated.
                If s_t_Impuesto = False Then

                    sTipofactor = ""
                    dTasaCuota = ""
                    sImposto = ""

                Else

                    If UCase(Trim(sTipofactor)) = "X" Then
                        sErroresValidacion = sErroresValidacion & " * Articulo " & sNomArticulo & " sin c_TipoFactor *" & vbLf

                    End If
                    If UCase(Trim(dTasaCuota)) = "X" Then
                        sErroresValidacion = sErroresValidacion & " * Articulo " & sNomArticulo & " sin c_Tasa *" & vbLf

                    End If
                    If UCase(Trim(sImposto)) = "X" Then
                        sErroresValidacion = sErroresValidacion & " * Articulo " & sNomArticulo & " sin c_Impuesto *" & vbLf

                    End If
                End If

                ' Same treatment for the withheld-tax fields, driven by b_r_Impuesto.
                If s_r_Impuesto = False Then

                    sTipofactorR = ""
                    dTasaCuotaR = ""
                    sImpostoR = ""

                Else

                    If UCase(Trim(sTipofactorR)) = "X" Then
                        sErroresValidacion = sErroresValidacion & " * Articulo " & sNomArticulo & " sin c_TipoFactor Retencion *" & vbLf

                    End If
                    If UCase(Trim(dTasaCuotaR)) = "X" Then
                        sErroresValidacion = sErroresValidacion & " * Articulo " & sNomArticulo & " sin c_Tasa Retencion  *" & vbLf

                    End If
                    If UCase(Trim(sImpostoR)) = "X" Then
                        sErroresValidacion = sErroresValidacion & " * Articulo " & sNomArticulo & " sin c_Impuesto Retencion *" & vbLf

                    End If
                End If

            End While
        End If
        DrReporte.Close()

        ' CreaFacturaXML later writes into this folder; CreateDirectory also creates any missing
        ' year, month or day parents.
        If Not System.IO.Directory.Exists(sRutaXML) Then
            System.IO.Directory.CreateDirectory(sRutaXML)
        End If


        With oComp

            sFechaEmision = FormatDateTime(Date.Now, DateFormat.GeneralDate)

            ' The header is added only when validation passed, so a document with errors gets no
            ' header.
            If Len(Trim(sErroresValidacion)) <= 0 Then

                .Comprobante(sSerieFiscal, sNoFactura, sFechaEmision, "", dSubTotal, dDescuento, sTipoDeComprobante, sMetodoDePago, sLugarExpedicion, sCfdi_MetodoDePago, sEmailEmisor, sCampoDomiciliacion, dTipoCambio, sCveMoneda, sConfirmacion)


            End If

            ' Missing UUIDs or relation types come back as "X", and Num repeats the count of rows
            ' for the same document on every row; for three related UUIDs each row has Num 3.
            sSQL = "  Select Coalesce(UUID_Rel,'X') as UUID_Rel,Coalesce(c_TipoRelacion,'X') as c_TipoRelacion,"
            sSQL += "  Coalesce((Select Count(c_TipoRelacion)From Cli_CFDI_Relacionados x where x.Cve_Documento=R.Cve_Documento ),0) as Num  "
            sSQL += " From Cli_CFDI_Relacionados R "
            ' Exact match on the document key. Num counts the same rows, and the array is sized
            ' from the first row's Num.
            sSQL += " Where R.Cve_Documento = @Cve_Documento"

            Dim CmdFactRel As SqlCommand = New SqlCommand(sSQL, Conexiones.Glb_cnnServer)
            CmdFactRel.Parameters.AddWithValue("@Cve_Documento", Trim(sIdDocumento))
            Dim DRR As SqlDataReader = CmdFactRel.ExecuteReader
            Dim bTipoRelacionLeido = False
            Dim iRelacionado = 0
            Dim sCFDIType As String = ""
            Dim sErroresTipoRelacion As String = ""

            ' An empty array covers the case with no related CFDIs; otherwise it is resized on the
            ' first row, so three rows give indexes 0 to 2.
            ReDim aCfdiRelacionados(-1)

            If DRR.HasRows Then
                While DRR.Read
                    If iRelacionado = 0 Then
                        ReDim aCfdiRelacionados(DRR("Num") - 1)
                    End If


                    If (UCase(Trim(DRR("UUID_Rel")))) = "X" Then
                        sErroresTipoRelacion = sErroresTipoRelacion & " * CFDI Relacionado " & Trim(DRR("UUID_Rel")) & " sin UUID *" & vbLf

                    End If
                    ' Only the first row's c_TipoRelacion is read and checked; every related UUID
                    ' is grouped under that single type when CFDIRelacionados is called.
                    If bTipoRelacionLeido = False Then
                        bTipoRelacionLeido = True
                        sCFDIType = DRR("c_TipoRelacion")
                        If (UCase(Trim(sCFDIType))) = "X" Then
                            sErroresTipoRelacion = sErroresTipoRelacion & " * CFDI Relacionado " & Trim(DRR("UUID_Rel")) & " sin c_TipoRelacion *" & vbLf

                        End If
                    End If

                    aCfdiRelacionados(iRelacionado) = Trim(DRR("UUID_Rel"))

                    ' A UUID is added to oComp only while no error has been found, but errors
                    ' found here still abort later, because sErroresRelacionado joins
                    ' sErroresTimbrado.
                    If Len(Trim(sErroresTipoRelacion)) <= 0 And Len(Trim(sErroresValidacion)) <= 0 Then

                        oComp.AgregaCFDIRelacionado(aCfdiRelacionados(iRelacionado))


                    End If
                    iRelacionado = iRelacionado + 1
                End While
                If Len(Trim(sErroresTipoRelacion)) <= 0 And Len(Trim(sErroresValidacion)) <= 0 Then
                    ' Called once, after all UUIDs have been added, to close the group with the
                    ' type read from the first row.
                    oComp.CFDIRelacionados(sCFDIType)

                End If
            End If

            DRR.Close()
            DRR = Nothing
            sErroresRelacionado = sErroresTipoRelacion

            If Len(Trim(sErroresValidacion)) <= 0 Then
                oComp.AgregaEmisor(sRfc_E, sNombre_E, sRegimenFiscal_E, "")
                oComp.AgregaReceptor(sUsoCfdi, sRfc_R, sNombre_R, sDomicilioFiscal_R, sRegimenFiscal_R, "", "")

            End If

            ' Both conditions test sErroresValidacion, so relation errors do not stop this block;
            ' the whole run is still rejected later when the combined error text is checked.
            If Len(Trim(sErroresValidacion)) <= 0 And Len(Trim(sErroresValidacion)) <= 0 Then

                ' One concept is built from the values of the last report row.
                oComp.AgregaConcepto(sClaveProdServ, sCantidad, sClaveUnidad, sUnidad, sConcepto, dValorUnitario, dImporte, sObjImpuesto, sNomArticulo, dTipoCambio, False, aMovimientosConceptos, sCuenta, sCtaPagoDestino, sID, cve_lote, sCuentas, Nothing)

                oComp.AgregaPagoTotales(dTotalRetenciones, sRetencionISR, sRetencionIEPS, dBaseIva16, dImpuestoIva16, dBaseIva8, dImpuestoIva8, dBaseIva0, dImpuestoIva0, dBaseIvaExento, dTotalImpuestos)

                Dim sImpP_Recibidos = ""
                Dim impDR_Importe = ""
                Dim sID_Movimiento_Pago = ""
                Dim dtcp As Double

                ' One row per paid invoice: lConDia counts the invoices, and each invoice's method
                ' of payment is kept for the PPD check below.
                Dim DrPpagoDoctos As SqlDataReader = Conexiones.CFDI_SP_ReporteCFDI_PAGOS_DR(sMovmiento.Trim)
                While DrPpagoDoctos.Read
                    lConDia = lConDia + 1

                    dtcp = DrPpagoDoctos("tCambioP")
                    sID_Movimiento_Pago = DrPpagoDoctos("Cve_Documento")


                    sMetodoDePago = DrPpagoDoctos("metodoDePago_Fact")

                    sImpP_Recibidos = ""
                    impDR_Importe = ""


                    ' When the invoice currency matches the payment currency, the invoice's
                    ' exchange rate is forced to 1.0, overriding tCambioP.
                    If sMoneda = DrPpagoDoctos("c_MonedaFac") Then
                        dtcp = 1.0
                        lDecMoneda = 1
                    Else
                        lDecMoneda = 0
                    End If

                    ' Taxes for this one invoice, keyed by movement and invoice document.
                    Dim DrPpagoDoctosImp As SqlDataReader = Conexiones.CFDI_SP_ReporteCFDI_PAGOS_IMP_DRxDoc(sMovmiento.Trim, sID_Movimiento_Pago.Trim)

                    While DrPpagoDoctosImp.Read
                        Dim BaseImp As Double
                        Dim ImpImp As Double

                        ImpImp = DrPpagoDoctosImp("ImporteDr")
                        BaseImp = DrPpagoDoctosImp("BaseDR")

                        ' A value within 0.001 of VOficina.RoundToEven(value, 2) is written with
                        ' exactly two decimals. Any other value keeps its full ToString text; for
                        ' example, a gap of 0.0045 exceeds 0.001, so the raw digits are kept.
                        If Math.Abs(ImpImp - VOficina.RoundToEven(ImpImp, 2)) > 0.001 Then
                            impDR_Importe = ImpImp.ToString
                        Else
                            impDR_Importe = ImpImp.ToString("0.00")
                        End If

                        If Math.Abs(BaseImp - VOficina.RoundToEven(BaseImp, 2)) > 0.001 Then
                            ' Assigning the Double to the string uses the same default conversion
                            ' as ToString, so this matches the payment-level branch below.
                            sImpP_Recibidos = BaseImp
                        Else
                            sImpP_Recibidos = BaseImp.ToString("0.00")
                        End If

                        ' Every tax of the invoice is added before
                        ' AgregaPagoImpuestoDoctoRelacionado registers the invoice itself on the
                        ' next call.
                        oComp.AgregaPagoImpuestoDR(Trim(DrPpagoDoctosImp("Tipo")), Trim(DrPpagoDoctosImp("c_Impuesto")), sImpP_Recibidos, impDR_Importe, DrPpagoDoctosImp("c_Tasa"), Trim(DrPpagoDoctosImp("c_TipoFactor")))


                    End While
                    DrPpagoDoctosImp.Close()

                    oComp.AgregaPagoImpuestoDoctoRelacionado(Trim(DrPpagoDoctos("CFDI_UUID")), Trim(DrPpagoDoctos("SerieFac")), DrPpagoDoctos("FolioFac"), DrPpagoDoctos("c_MonedaFac"), dtcp, DrPpagoDoctos("parcialidad"), DrPpagoDoctos("saldoant_Fact"), DrPpagoDoctos("abono_Fact"), DrPpagoDoctos("saldoact_Fact"), DrPpagoDoctos("ObjImpDR"))

                    ' Any invoice whose method is not PPD is appended as [SerieFolio] and counted
                    ' in lCondr; after the XML is written, these entries stop stamping.
                    If UCase(Trim(sMetodoDePago)) <> "PPD" Then

                        sXSerieFolioDr = sXSerieFolioDr & "[" & Trim(DrPpagoDoctos("SerieFac")) & DrPpagoDoctos("FolioFac") & "]"
                        lCondr = lCondr + 1

                    End If

                End While
                DrPpagoDoctos.Close()
                ' Payment-level taxes use the same two-decimal formatting; rows whose Tipo is
                ' neither TRASLADO nor RETENCION, after trimming and upper-casing, are ignored.
                Dim DrPpagoIMPP = Conexiones.CFDI_SP_ReporteCFDI_PAGOS_Imp_P(sMovmiento.Trim)

                While DrPpagoIMPP.Read
                    Dim BaseImp As Double
                    Dim ImpImp As Double

                    ImpImp = DrPpagoIMPP("ImporteDr")
                    BaseImp = DrPpagoIMPP("BaseDR")

                    If Math.Abs(ImpImp - VOficina.RoundToEven(ImpImp, 2)) > 0.001 Then
                        impDR_Importe = ImpImp.ToString
                    Else
                        impDR_Importe = ImpImp.ToString("0.00")
                    End If

                    If Math.Abs(BaseImp - VOficina.RoundToEven(BaseImp, 2)) > 0.001 Then
                        sImpP_Recibidos = BaseImp.ToString
                    Else
                        sImpP_Recibidos = BaseImp.ToString("0.00")
                    End If
                    If Trim(UCase(DrPpagoIMPP("Tipo"))) = "TRASLADO" Then
                        oComp.AgregaPagoImpuestoTrasladoP(DrPpagoIMPP("c_Impuesto"), sImpP_Recibidos, impDR_Importe, DrPpagoIMPP("c_Tasa"), DrPpagoIMPP("c_TipoFactor"))
                    End If
                    If Trim(UCase(DrPpagoIMPP("Tipo"))) = "RETENCION" Then
                        ' A withholding at payment level carries only the tax code and amount,
                        ' with no base, rate or factor.
                        oComp.AgregaPagoImpuestoRetencionP(DrPpagoIMPP("c_Impuesto"), impDR_Importe)
                    End If

                End While
                DrPpagoIMPP.Close()

            End If

            Dim sFormaPid As String = ""
            Dim sCfdiCOnfir As String = ""
            Dim sNoCuentaH As String = ""

            ' The payment node is added whether or not validation passed; the error text decides
            ' the outcome right after.
            oComp.AgregaPago(sFechaComp, sFormaPago, sMoneda, sTipoCambio, dTotal, 1, sRfcBanco_Ord, sCuentaBanco_Ord, sRfcBanco_dest, sCuentaBanco_dest, sFolio, sFormaPid, sCfdiCOnfir, sNoCuentaH, "")

        End With


        ' The certificate and private key are looked up under the SAT files root plus the company
        ' id, using file names and a password held in NetVariables.
        RutaArchivos_pagos = Path.Combine(RutaArchivos_pagos.Trim, NetVariables.Glb_Id_Empresa.Trim)

        certificado = Path.Combine(RutaArchivos_pagos, NetVariables.Glb_Archivo_cer)
        rutaprivada = Path.Combine(RutaArchivos_pagos, NetVariables.Glb_Archivo_key)
        passprivada = NetVariables.Glb_pass_Key
        sErroresTimbrado = sErroresValidacion + sErroresRelacionado

        Dim sMsgError As String = ""


        ' Validation and relation messages are shown together and nothing is written to disk.
        If Len(Trim(sErroresTimbrado)) > 0 Then
            MsgBox(sErroresTimbrado, MsgBoxStyle.Exclamation, "Se detectaron los siguientes errores :")
            Return False
        End If

        With oComp

            ' The CFF legend is added only for documents that passed validation, immediately
            ' before the XML is created.
            oComp.AgregaLeyenda("CFF", "Articulo 29-A Fraccion IX", "Este CFDI ampara operaciones existentes, verdaderas o actos juridicos reales.")

            oComp.AgregaDatosLeyendaFiscal()
            ' The XML is written as the movement key plus ".XML" in the dated folder; on failure
            ' the message text from CreaFacturaXML is shown.
            If .CreaFacturaXML(Path.Combine(sRutaXML, sMovmiento.Trim & ".XML"), rutaprivada, passprivada, certificado, sMsgError, "", "", "") = False Then
                MsgBox("Se encontraron los siguientes Errores:" & vbCrLf & sMsgError, MsgBoxStyle.Exclamation)
                Return False
            Else

                MsgBox("Se genero el Xml Correctamente, Se procedera a Timbrar el Archivo", MsgBoxStyle.Information)
                ' The XML file already exists at this point, but stamping is refused when any paid
                ' invoice was not PPD.
                If lCondr > 0 And lConDia > 0 Then
                    MsgBox("Las Siguientes Facturas tienen metodo de pago PUE,el registro de pago no puede ser timbrado ", MsgBoxStyle.Exclamation, "Informacion de Registro Pago")
                    MsgBox(sXSerieFolioDr, MsgBoxStyle.Exclamation, "Informacion de Registro Pago")
                    Return False
                End If

                ' The result of TimbrarXmlv40 is only displayed, not tested, so GuardarInfoCFDI
                ' runs on the same file either way.
                MsgBox(TimbrarXmlv40(False, Path.Combine(sRutaXML, sMovmiento.Trim & ".XML")))


                ' A failed save only warns the user; the function still returns True.
                If Not GuardarInfoCFDI(Path.Combine(sRutaXML, sMovmiento.Trim & ".XML"), sMovmiento.Trim, 1, "", "", "", 0) Then
                    MsgBox("No se pudo Enviar informacion del timbrado a la BD,Revicelo con su administrador del sistema", MsgBoxStyle.Exclamation, "GuardarInfoCFDI ")
                End If

                Return True
            End If

        End With

    End Function

End Module
