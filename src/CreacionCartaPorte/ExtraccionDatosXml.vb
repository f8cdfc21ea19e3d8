' Turns a data set returned for a stamped document into two typed tables that a print layout can
' bind to. One complement row holds the header, seal and QR data, and the merchandise table gets
' one row per item. The constructor stores the source and creates the empty tables.
' RealizaExtraccionDatos fills them, and the two read-only properties hand out the same table
' instances. Certificates, seals and the UUID are cut out of the stamped XML with patterns that
' arrive in the source row itself, so the code holds no XML layout of its own.
Imports System.Text.RegularExpressions


Namespace CreacionCartaPorte
Public Class ExtraccionDatosXml
    ''' <summary>
    ''' Both tables are created once per instance and are only ever appended to, so calling
    ''' RealizaExtraccionDatos twice adds a second complement row and a duplicate set of items.
    ''' </summary>
    Private _mercanciaData As dsCCartaPorte.dtMercanciaDataTable
    Private _complementoData As dsCCartaPorte.dtDatosComplementoTrasladoDataTable
    Private _fuenteDatos As DataSet

    Sub New(fuenteDatos As DataSet)
        _fuenteDatos = fuenteDatos
        Me._mercanciaData = New dsCCartaPorte.dtMercanciaDataTable()
        Me._complementoData = New dsCCartaPorte.dtDatosComplementoTrasladoDataTable()
    End Sub

    ''' <summary>
    ''' Reads only the first row of the first source table, so an empty table makes Rows(0) throw
    ''' before anything is added. Each seal value below is taken in two passes: a field-specific
    ''' pattern finds the attribute in the stamped XML, then the shared regExpExtraccion pattern
    ''' cuts the value out of that match and double quotes are stripped.
    ''' </summary>
    Private Sub extraeDatosTraslado()
        Dim rowDatos As DataRow = _fuenteDatos.Tables(0).Rows(0)
        Dim xmlSellado = rowDatos("xmlSellado").ToString
        Dim regExpExtraccion = rowDatos("regExpExtraccion").ToString
        Dim regExpCertificado = rowDatos("regExpCertificado").ToString
        Dim regExpSelloCFDI = rowDatos("regExpSelloCFDI").ToString
        Dim regExpSelloSAT = rowDatos("regExpSelloSAT").ToString
        Dim regExpFechaTimbrado = rowDatos("regExpFechaTimbrado").ToString
        Dim regExpCertificadoSAT = rowDatos("regExpCertificadoSAT").ToString
        Dim regExpUuid = rowDatos("regExpUuid").ToString
        Dim regExpNoCertificado = rowDatos("noCertificado").ToString
        Dim regExpTimbreFiscal = rowDatos("regExpCertificadoSAT").ToString


        ' For example, if the outer pattern yields NoCertificado="123" and the extraction pattern
        ' matches "123" with its quotes, the result is 123. When a pattern finds nothing, Match
        ' returns an empty match whose text is an empty string, so the field ends up empty instead
        ' of raising an error.
        Dim certificado = Regex.Match(Regex.Match(xmlSellado, regExpCertificado).ToString, regExpExtraccion).ToString.Replace("""", "")



        Dim selloCfid = Regex.Match(Regex.Match(xmlSellado, regExpSelloCFDI).ToString, regExpExtraccion).ToString.Replace("""", "")
        Dim selloSAT = Regex.Match(Regex.Match(xmlSellado, regExpSelloSAT).ToString, regExpExtraccion).ToString.Replace("""", "")
        Dim fechaTimbrado = Regex.Match(Regex.Match(xmlSellado, regExpFechaTimbrado).ToString, regExpExtraccion).ToString.Replace("""", "")
        Dim certificadoSAT = Regex.Match(Regex.Match(xmlSellado, regExpCertificadoSAT).ToString, regExpExtraccion).ToString.Replace("""", "")
        Dim uuid = Regex.Match(Regex.Match(xmlSellado, regExpUuid).ToString, regExpExtraccion).ToString.Replace("""", "")
        Dim noCertificadoSat = Regex.Match(Regex.Match(xmlSellado, regExpNoCertificado).ToString, regExpExtraccion).ToString.Replace("""", "")

        Dim tf = Regex.Match(Regex.Match(xmlSellado, regExpTimbreFiscal).ToString, regExpExtraccion).ToString.Replace("""", "")

        ' The qr template receives these slots: {0} the UUID, {1} the issuer RFC, {2} the receiver
        ' RFC, {3} the total and {4} the last eight characters of the CFDI seal. Right returns the
        ' whole seal when it is shorter than eight characters.
        Dim qr = Conexiones.GeneraQR(String.Format(rowDatos("qr").ToString(), uuid, rowDatos("RfcEmisor").ToString, rowDatos("rfcReceptor").ToString, rowDatos("total").ToString, Right(selloCfid, 8)))
        Dim rowComplemento As DataRow = Me._complementoData.NewRow()
        rowComplemento("rfcEmisor") = rowDatos("rfcEmisor")
        rowComplemento("numRegIdTribEmisor") = rowDatos("numRegIdTribEmisor")
        rowComplemento("lugarExpedicion") = rowDatos("lugarExpedicion")
        rowComplemento("nombreRazonEmisor") = rowDatos("nombreRazonSocialEmisor")
        rowComplemento("calleEmisorConNumero") = rowDatos("calleEmisorConNumero")
        rowComplemento("detalleDomicilioEmisor") = rowDatos("detalleDomicilioEmisor")
        rowComplemento("generalDomicilioEmisor") = rowDatos("generalDomicilioEmisor")
        rowComplemento("fechaHoraImpresion") = rowDatos("fechaHoraImpresion")
        rowComplemento("nombreRazonReceptor") = rowDatos("nombreRazonReceptor")
        rowComplemento("calleReceptorConNumero") = rowDatos("calleReceptorConNumero")
        rowComplemento("detalleDomicilioReceptor") = rowDatos("detalleDomicilioReceptor")
        rowComplemento("generalDomicilioReceptor") = rowDatos("generalDomicilioReceptor")
        rowComplemento("rfcReceptor") = rowDatos("rfcReceptor")
        rowComplemento("totalEnLetras") = rowDatos("totalEnLetras")
        rowComplemento("versionComplemento") = rowDatos("versionComplemento")
        rowComplemento("versionTraslado") = rowDatos("versionTraslado")
        rowComplemento("uuid") = uuid
        rowComplemento("subtotal") = rowDatos("subtotal")
        rowComplemento("descripcionRegimenFiscalEmisor") = rowDatos("descripcionRegimenFiscalEmisor")
        rowComplemento("selloCFDI") = selloCfid
        rowComplemento("selloSAT") = selloSAT
        rowComplemento("fechaTimbrado") = rowDatos("fechaTimbrado")
        rowComplemento("qr") = Conexiones.ImageToByteArray(qr)
        rowComplemento("total") = rowDatos("total")
        rowComplemento("certificadoSAT") = certificadoSAT
        rowComplemento("timbreFiscal") = rowDatos("timbreFiscal")
        ' The template slots are {0} the SAT certificate, {1} the CFDI seal and {2} the SAT seal,
        ' all taken from the XML rather than from the source row.
        rowComplemento("cadenaComplementoSellos") = String.Format(rowDatos("cadenaComplementoSellos").ToString, certificadoSAT, selloCfid, selloSAT)
        ' The footer template slots are, in order: the UUID, the stamping date taken from the XML,
        ' the certificate number, the timbre value, the tax regime description and the place of
        ' issue.
        rowComplemento("informacionPie") = String.Format(rowDatos("informacionPie").ToString, uuid, fechaTimbrado, noCertificadoSat, tf, rowDatos("descripcionRegimenFiscalEmisor").ToString, rowDatos("lugarExpedicion").ToString)
        rowComplemento("finalPagina") = rowDatos("finalPagina")
        rowComplemento("complementoEnHTML") = rowDatos("complementoEnHTML")
        rowComplemento("logo") = rowDatos("logo")
        Me._complementoData.Rows.Add(rowComplemento)
    End Sub

    Private Function PreparaQr(ByRef baseUrl As String, ByRef uuid As String, ByRef rfcEmisor As String, ByRef rfcReceptor As String, ByRef total As String, ByRef selloCfd As String) As String
        Return String.Format(baseUrl, uuid, rfcEmisor, rfcReceptor, total, selloCfd)
    End Function


    ''' <summary>
    ''' Copies each row of the second source table into the merchandise table as text. ToString
    ''' turns DBNull into an empty string, so null source cells do not stop the copy, but a column
    ''' name missing from either table makes the indexer throw.
    ''' </summary>
    Private Sub extraeDatosMercancia()
        Dim dtMercancia = _fuenteDatos.Tables(1)
        For Each rw In dtMercancia.Rows
            Dim rowMercancia As DataRow = Me._mercanciaData.NewRow()
            rowMercancia("claveArticuloInterna") = rw("claveArticuloInterna").ToString
            rowMercancia("descripcionInterna") = rw("descripcionInterna").ToString
            rowMercancia("claveUnidad") = rw("claveUnidad").ToString
            rowMercancia("unidad") = rw("unidad").ToString
            rowMercancia("unidades") = rw("unidades").ToString
            rowMercancia("precio") = rw("precio").ToString
            rowMercancia("importe") = rw("importe").ToString
            rowMercancia("claveFamiliaSAT") = rw("claveFamiliaSAT").ToString
            Me._mercanciaData.Rows.Add(rowMercancia)
        Next
    End Sub

    ''' <summary>
    ''' The header step runs before the items, so an exception there leaves the merchandise table
    ''' empty.
    ''' </summary>
    Public Sub RealizaExtraccionDatos()
        extraeDatosTraslado()
        extraeDatosMercancia()
    End Sub

    ''' <summary>
    ''' Declared without a type, so it returns Object and callers must cast it back to the typed
    ''' table. It hands out the live instance, and later extractions keep appending to it.
    ''' </summary>
    Public ReadOnly Property GetTablaMercancia
        Get
            Return Me._mercanciaData
        End Get
    End Property

    Public ReadOnly Property GetDatosTraslado
        Get
            Return Me._complementoData
        End Get
    End Property

End Class
End Namespace
