'------------------------------------------------------------------------------
' Typed DataSet dsCCartaPorte: the report tables that the forms fill row by row and hand to
' the report. Written in the form of the DataSet designer's generated code, with the
' tables and columns (and their types) that the files set and read by name.
'------------------------------------------------------------------------------
Option Strict Off
Option Explicit On

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.Xml.Serialization.XmlRootAttribute("dsCCartaPorte")>
Partial Public Class dsCCartaPorte
    Inherits Global.System.Data.DataSet

    Private tabledtDatosComplementoTraslado As dtDatosComplementoTrasladoDataTable
    Private tabledtMercancia As dtMercanciaDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    <Global.System.ComponentModel.Browsable(False)>
    Public ReadOnly Property dtDatosComplementoTraslado() As dtDatosComplementoTrasladoDataTable
        Get
            Return Me.tabledtDatosComplementoTraslado
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False)>
    Public ReadOnly Property dtMercancia() As dtMercanciaDataTable
        Get
            Return Me.tabledtMercancia
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsCCartaPorte = CType(MyBase.Clone, dsCCartaPorte)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tabledtDatosComplementoTraslado = CType(MyBase.Tables("dtDatosComplementoTraslado"), dtDatosComplementoTrasladoDataTable)
        If (Not (Me.tabledtDatosComplementoTraslado) Is Nothing) Then
            Me.tabledtDatosComplementoTraslado.InitVars
        End If
        Me.tabledtMercancia = CType(MyBase.Tables("dtMercancia"), dtMercanciaDataTable)
        If (Not (Me.tabledtMercancia) Is Nothing) Then
            Me.tabledtMercancia.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "dsCCartaPorte"
        Me.EnforceConstraints = True
        Me.tabledtDatosComplementoTraslado = New dtDatosComplementoTrasladoDataTable()
        MyBase.Tables.Add(Me.tabledtDatosComplementoTraslado)
        Me.tabledtMercancia = New dtMercanciaDataTable()
        MyBase.Tables.Add(Me.tabledtMercancia)
    End Sub

    <Global.System.Serializable()>
    Partial Public Class dtDatosComplementoTrasladoDataTable
        Inherits Global.System.Data.TypedTableBase(Of dtDatosComplementoTrasladoRow)

        Private columnrfcEmisor As Global.System.Data.DataColumn
        Private columnnumRegIdTribEmisor As Global.System.Data.DataColumn
        Private columnlugarExpedicion As Global.System.Data.DataColumn
        Private columnnombreRazonEmisor As Global.System.Data.DataColumn
        Private columncalleEmisorConNumero As Global.System.Data.DataColumn
        Private columndetalleDomicilioEmisor As Global.System.Data.DataColumn
        Private columngeneralDomicilioEmisor As Global.System.Data.DataColumn
        Private columnfechaHoraImpresion As Global.System.Data.DataColumn
        Private columnnombreRazonReceptor As Global.System.Data.DataColumn
        Private columncalleReceptorConNumero As Global.System.Data.DataColumn
        Private columndetalleDomicilioReceptor As Global.System.Data.DataColumn
        Private columngeneralDomicilioReceptor As Global.System.Data.DataColumn
        Private columnrfcReceptor As Global.System.Data.DataColumn
        Private columntotalEnLetras As Global.System.Data.DataColumn
        Private columnversionComplemento As Global.System.Data.DataColumn
        Private columnversionTraslado As Global.System.Data.DataColumn
        Private columnuuid As Global.System.Data.DataColumn
        Private columnsubtotal As Global.System.Data.DataColumn
        Private columndescripcionRegimenFiscalEmisor As Global.System.Data.DataColumn
        Private columnselloCFDI As Global.System.Data.DataColumn
        Private columnselloSAT As Global.System.Data.DataColumn
        Private columnfechaTimbrado As Global.System.Data.DataColumn
        Private columnqr As Global.System.Data.DataColumn
        Private columntotal As Global.System.Data.DataColumn
        Private columncertificadoSAT As Global.System.Data.DataColumn
        Private columntimbreFiscal As Global.System.Data.DataColumn
        Private columncadenaComplementoSellos As Global.System.Data.DataColumn
        Private columninformacionPie As Global.System.Data.DataColumn
        Private columnfinalPagina As Global.System.Data.DataColumn
        Private columncomplementoEnHTML As Global.System.Data.DataColumn
        Private columnlogo As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "dtDatosComplementoTraslado"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub

        Public ReadOnly Property rfcEmisorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrfcEmisor
            End Get
        End Property

        Public ReadOnly Property numRegIdTribEmisorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnumRegIdTribEmisor
            End Get
        End Property

        Public ReadOnly Property lugarExpedicionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlugarExpedicion
            End Get
        End Property

        Public ReadOnly Property nombreRazonEmisorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnombreRazonEmisor
            End Get
        End Property

        Public ReadOnly Property calleEmisorConNumeroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncalleEmisorConNumero
            End Get
        End Property

        Public ReadOnly Property detalleDomicilioEmisorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndetalleDomicilioEmisor
            End Get
        End Property

        Public ReadOnly Property generalDomicilioEmisorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngeneralDomicilioEmisor
            End Get
        End Property

        Public ReadOnly Property fechaHoraImpresionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfechaHoraImpresion
            End Get
        End Property

        Public ReadOnly Property nombreRazonReceptorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnombreRazonReceptor
            End Get
        End Property

        Public ReadOnly Property calleReceptorConNumeroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncalleReceptorConNumero
            End Get
        End Property

        Public ReadOnly Property detalleDomicilioReceptorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndetalleDomicilioReceptor
            End Get
        End Property

        Public ReadOnly Property generalDomicilioReceptorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngeneralDomicilioReceptor
            End Get
        End Property

        Public ReadOnly Property rfcReceptorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrfcReceptor
            End Get
        End Property

        Public ReadOnly Property totalEnLetrasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotalEnLetras
            End Get
        End Property

        Public ReadOnly Property versionComplementoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnversionComplemento
            End Get
        End Property

        Public ReadOnly Property versionTrasladoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnversionTraslado
            End Get
        End Property

        Public ReadOnly Property uuidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnuuid
            End Get
        End Property

        Public ReadOnly Property subtotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsubtotal
            End Get
        End Property

        Public ReadOnly Property descripcionRegimenFiscalEmisorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescripcionRegimenFiscalEmisor
            End Get
        End Property

        Public ReadOnly Property selloCFDIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnselloCFDI
            End Get
        End Property

        Public ReadOnly Property selloSATColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnselloSAT
            End Get
        End Property

        Public ReadOnly Property fechaTimbradoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfechaTimbrado
            End Get
        End Property

        Public ReadOnly Property qrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnqr
            End Get
        End Property

        Public ReadOnly Property totalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal
            End Get
        End Property

        Public ReadOnly Property certificadoSATColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncertificadoSAT
            End Get
        End Property

        Public ReadOnly Property timbreFiscalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntimbreFiscal
            End Get
        End Property

        Public ReadOnly Property cadenaComplementoSellosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncadenaComplementoSellos
            End Get
        End Property

        Public ReadOnly Property informacionPieColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columninformacionPie
            End Get
        End Property

        Public ReadOnly Property finalPaginaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfinalPagina
            End Get
        End Property

        Public ReadOnly Property complementoEnHTMLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncomplementoEnHTML
            End Get
        End Property

        Public ReadOnly Property logoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlogo
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As dtDatosComplementoTrasladoRow
            Get
                Return CType(Me.Rows(index), dtDatosComplementoTrasladoRow)
            End Get
        End Property

        Public Overloads Sub AdddtDatosComplementoTrasladoRow(ByVal row As dtDatosComplementoTrasladoRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewdtDatosComplementoTrasladoRow() As dtDatosComplementoTrasladoRow
            Return CType(Me.NewRow, dtDatosComplementoTrasladoRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtDatosComplementoTrasladoDataTable = CType(MyBase.Clone, dtDatosComplementoTrasladoDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtDatosComplementoTrasladoDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnrfcEmisor = MyBase.Columns("rfcEmisor")
            Me.columnnumRegIdTribEmisor = MyBase.Columns("numRegIdTribEmisor")
            Me.columnlugarExpedicion = MyBase.Columns("lugarExpedicion")
            Me.columnnombreRazonEmisor = MyBase.Columns("nombreRazonEmisor")
            Me.columncalleEmisorConNumero = MyBase.Columns("calleEmisorConNumero")
            Me.columndetalleDomicilioEmisor = MyBase.Columns("detalleDomicilioEmisor")
            Me.columngeneralDomicilioEmisor = MyBase.Columns("generalDomicilioEmisor")
            Me.columnfechaHoraImpresion = MyBase.Columns("fechaHoraImpresion")
            Me.columnnombreRazonReceptor = MyBase.Columns("nombreRazonReceptor")
            Me.columncalleReceptorConNumero = MyBase.Columns("calleReceptorConNumero")
            Me.columndetalleDomicilioReceptor = MyBase.Columns("detalleDomicilioReceptor")
            Me.columngeneralDomicilioReceptor = MyBase.Columns("generalDomicilioReceptor")
            Me.columnrfcReceptor = MyBase.Columns("rfcReceptor")
            Me.columntotalEnLetras = MyBase.Columns("totalEnLetras")
            Me.columnversionComplemento = MyBase.Columns("versionComplemento")
            Me.columnversionTraslado = MyBase.Columns("versionTraslado")
            Me.columnuuid = MyBase.Columns("uuid")
            Me.columnsubtotal = MyBase.Columns("subtotal")
            Me.columndescripcionRegimenFiscalEmisor = MyBase.Columns("descripcionRegimenFiscalEmisor")
            Me.columnselloCFDI = MyBase.Columns("selloCFDI")
            Me.columnselloSAT = MyBase.Columns("selloSAT")
            Me.columnfechaTimbrado = MyBase.Columns("fechaTimbrado")
            Me.columnqr = MyBase.Columns("qr")
            Me.columntotal = MyBase.Columns("total")
            Me.columncertificadoSAT = MyBase.Columns("certificadoSAT")
            Me.columntimbreFiscal = MyBase.Columns("timbreFiscal")
            Me.columncadenaComplementoSellos = MyBase.Columns("cadenaComplementoSellos")
            Me.columninformacionPie = MyBase.Columns("informacionPie")
            Me.columnfinalPagina = MyBase.Columns("finalPagina")
            Me.columncomplementoEnHTML = MyBase.Columns("complementoEnHTML")
            Me.columnlogo = MyBase.Columns("logo")
        End Sub

        Private Sub InitClass()
            Me.columnrfcEmisor = New Global.System.Data.DataColumn("rfcEmisor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrfcEmisor)
            Me.columnnumRegIdTribEmisor = New Global.System.Data.DataColumn("numRegIdTribEmisor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnumRegIdTribEmisor)
            Me.columnlugarExpedicion = New Global.System.Data.DataColumn("lugarExpedicion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlugarExpedicion)
            Me.columnnombreRazonEmisor = New Global.System.Data.DataColumn("nombreRazonEmisor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnombreRazonEmisor)
            Me.columncalleEmisorConNumero = New Global.System.Data.DataColumn("calleEmisorConNumero", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncalleEmisorConNumero)
            Me.columndetalleDomicilioEmisor = New Global.System.Data.DataColumn("detalleDomicilioEmisor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndetalleDomicilioEmisor)
            Me.columngeneralDomicilioEmisor = New Global.System.Data.DataColumn("generalDomicilioEmisor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngeneralDomicilioEmisor)
            Me.columnfechaHoraImpresion = New Global.System.Data.DataColumn("fechaHoraImpresion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfechaHoraImpresion)
            Me.columnnombreRazonReceptor = New Global.System.Data.DataColumn("nombreRazonReceptor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnombreRazonReceptor)
            Me.columncalleReceptorConNumero = New Global.System.Data.DataColumn("calleReceptorConNumero", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncalleReceptorConNumero)
            Me.columndetalleDomicilioReceptor = New Global.System.Data.DataColumn("detalleDomicilioReceptor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndetalleDomicilioReceptor)
            Me.columngeneralDomicilioReceptor = New Global.System.Data.DataColumn("generalDomicilioReceptor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngeneralDomicilioReceptor)
            Me.columnrfcReceptor = New Global.System.Data.DataColumn("rfcReceptor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrfcReceptor)
            Me.columntotalEnLetras = New Global.System.Data.DataColumn("totalEnLetras", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotalEnLetras)
            Me.columnversionComplemento = New Global.System.Data.DataColumn("versionComplemento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnversionComplemento)
            Me.columnversionTraslado = New Global.System.Data.DataColumn("versionTraslado", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnversionTraslado)
            Me.columnuuid = New Global.System.Data.DataColumn("uuid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnuuid)
            Me.columnsubtotal = New Global.System.Data.DataColumn("subtotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsubtotal)
            Me.columndescripcionRegimenFiscalEmisor = New Global.System.Data.DataColumn("descripcionRegimenFiscalEmisor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescripcionRegimenFiscalEmisor)
            Me.columnselloCFDI = New Global.System.Data.DataColumn("selloCFDI", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnselloCFDI)
            Me.columnselloSAT = New Global.System.Data.DataColumn("selloSAT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnselloSAT)
            Me.columnfechaTimbrado = New Global.System.Data.DataColumn("fechaTimbrado", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfechaTimbrado)
            Me.columnqr = New Global.System.Data.DataColumn("qr", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnqr)
            Me.columntotal = New Global.System.Data.DataColumn("total", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal)
            Me.columncertificadoSAT = New Global.System.Data.DataColumn("certificadoSAT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncertificadoSAT)
            Me.columntimbreFiscal = New Global.System.Data.DataColumn("timbreFiscal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntimbreFiscal)
            Me.columncadenaComplementoSellos = New Global.System.Data.DataColumn("cadenaComplementoSellos", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncadenaComplementoSellos)
            Me.columninformacionPie = New Global.System.Data.DataColumn("informacionPie", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninformacionPie)
            Me.columnfinalPagina = New Global.System.Data.DataColumn("finalPagina", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfinalPagina)
            Me.columncomplementoEnHTML = New Global.System.Data.DataColumn("complementoEnHTML", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncomplementoEnHTML)
            Me.columnlogo = New Global.System.Data.DataColumn("logo", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlogo)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtDatosComplementoTrasladoRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtDatosComplementoTrasladoRow)
        End Function

    End Class

    <Global.System.Serializable()>
    Partial Public Class dtMercanciaDataTable
        Inherits Global.System.Data.TypedTableBase(Of dtMercanciaRow)

        Private columnclaveArticuloInterna As Global.System.Data.DataColumn
        Private columndescripcionInterna As Global.System.Data.DataColumn
        Private columnclaveUnidad As Global.System.Data.DataColumn
        Private columnunidad As Global.System.Data.DataColumn
        Private columnunidades As Global.System.Data.DataColumn
        Private columnprecio As Global.System.Data.DataColumn
        Private columnimporte As Global.System.Data.DataColumn
        Private columnclaveFamiliaSAT As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "dtMercancia"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub

        Public ReadOnly Property claveArticuloInternaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnclaveArticuloInterna
            End Get
        End Property

        Public ReadOnly Property descripcionInternaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescripcionInterna
            End Get
        End Property

        Public ReadOnly Property claveUnidadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnclaveUnidad
            End Get
        End Property

        Public ReadOnly Property unidadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnunidad
            End Get
        End Property

        Public ReadOnly Property unidadesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnunidades
            End Get
        End Property

        Public ReadOnly Property precioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprecio
            End Get
        End Property

        Public ReadOnly Property importeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnimporte
            End Get
        End Property

        Public ReadOnly Property claveFamiliaSATColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnclaveFamiliaSAT
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As dtMercanciaRow
            Get
                Return CType(Me.Rows(index), dtMercanciaRow)
            End Get
        End Property

        Public Overloads Sub AdddtMercanciaRow(ByVal row As dtMercanciaRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewdtMercanciaRow() As dtMercanciaRow
            Return CType(Me.NewRow, dtMercanciaRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtMercanciaDataTable = CType(MyBase.Clone, dtMercanciaDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtMercanciaDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnclaveArticuloInterna = MyBase.Columns("claveArticuloInterna")
            Me.columndescripcionInterna = MyBase.Columns("descripcionInterna")
            Me.columnclaveUnidad = MyBase.Columns("claveUnidad")
            Me.columnunidad = MyBase.Columns("unidad")
            Me.columnunidades = MyBase.Columns("unidades")
            Me.columnprecio = MyBase.Columns("precio")
            Me.columnimporte = MyBase.Columns("importe")
            Me.columnclaveFamiliaSAT = MyBase.Columns("claveFamiliaSAT")
        End Sub

        Private Sub InitClass()
            Me.columnclaveArticuloInterna = New Global.System.Data.DataColumn("claveArticuloInterna", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclaveArticuloInterna)
            Me.columndescripcionInterna = New Global.System.Data.DataColumn("descripcionInterna", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescripcionInterna)
            Me.columnclaveUnidad = New Global.System.Data.DataColumn("claveUnidad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclaveUnidad)
            Me.columnunidad = New Global.System.Data.DataColumn("unidad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnunidad)
            Me.columnunidades = New Global.System.Data.DataColumn("unidades", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnunidades)
            Me.columnprecio = New Global.System.Data.DataColumn("precio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprecio)
            Me.columnimporte = New Global.System.Data.DataColumn("importe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnimporte)
            Me.columnclaveFamiliaSAT = New Global.System.Data.DataColumn("claveFamiliaSAT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclaveFamiliaSAT)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtMercanciaRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtMercanciaRow)
        End Function

    End Class

    Partial Public Class dtDatosComplementoTrasladoRow
        Inherits Global.System.Data.DataRow

        Private tabledtDatosComplementoTraslado As dtDatosComplementoTrasladoDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtDatosComplementoTraslado = CType(Me.Table, dtDatosComplementoTrasladoDataTable)
        End Sub

        Public Property rfcEmisor() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.rfcEmisorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'rfcEmisor' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.rfcEmisorColumn) = value
            End Set
        End Property

        Public Property numRegIdTribEmisor() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.numRegIdTribEmisorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'numRegIdTribEmisor' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.numRegIdTribEmisorColumn) = value
            End Set
        End Property

        Public Property lugarExpedicion() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.lugarExpedicionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lugarExpedicion' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.lugarExpedicionColumn) = value
            End Set
        End Property

        Public Property nombreRazonEmisor() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.nombreRazonEmisorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nombreRazonEmisor' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.nombreRazonEmisorColumn) = value
            End Set
        End Property

        Public Property calleEmisorConNumero() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.calleEmisorConNumeroColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'calleEmisorConNumero' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.calleEmisorConNumeroColumn) = value
            End Set
        End Property

        Public Property detalleDomicilioEmisor() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.detalleDomicilioEmisorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'detalleDomicilioEmisor' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.detalleDomicilioEmisorColumn) = value
            End Set
        End Property

        Public Property generalDomicilioEmisor() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.generalDomicilioEmisorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'generalDomicilioEmisor' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.generalDomicilioEmisorColumn) = value
            End Set
        End Property

        Public Property fechaHoraImpresion() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.fechaHoraImpresionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fechaHoraImpresion' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.fechaHoraImpresionColumn) = value
            End Set
        End Property

        Public Property nombreRazonReceptor() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.nombreRazonReceptorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nombreRazonReceptor' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.nombreRazonReceptorColumn) = value
            End Set
        End Property

        Public Property calleReceptorConNumero() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.calleReceptorConNumeroColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'calleReceptorConNumero' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.calleReceptorConNumeroColumn) = value
            End Set
        End Property

        Public Property detalleDomicilioReceptor() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.detalleDomicilioReceptorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'detalleDomicilioReceptor' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.detalleDomicilioReceptorColumn) = value
            End Set
        End Property

        Public Property generalDomicilioReceptor() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.generalDomicilioReceptorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'generalDomicilioReceptor' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.generalDomicilioReceptorColumn) = value
            End Set
        End Property

        Public Property rfcReceptor() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.rfcReceptorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'rfcReceptor' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.rfcReceptorColumn) = value
            End Set
        End Property

        Public Property totalEnLetras() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.totalEnLetrasColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'totalEnLetras' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.totalEnLetrasColumn) = value
            End Set
        End Property

        Public Property versionComplemento() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.versionComplementoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'versionComplemento' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.versionComplementoColumn) = value
            End Set
        End Property

        Public Property versionTraslado() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.versionTrasladoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'versionTraslado' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.versionTrasladoColumn) = value
            End Set
        End Property

        Public Property uuid() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.uuidColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'uuid' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.uuidColumn) = value
            End Set
        End Property

        Public Property subtotal() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.subtotalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'subtotal' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.subtotalColumn) = value
            End Set
        End Property

        Public Property descripcionRegimenFiscalEmisor() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.descripcionRegimenFiscalEmisorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'descripcionRegimenFiscalEmisor' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.descripcionRegimenFiscalEmisorColumn) = value
            End Set
        End Property

        Public Property selloCFDI() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.selloCFDIColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'selloCFDI' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.selloCFDIColumn) = value
            End Set
        End Property

        Public Property selloSAT() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.selloSATColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'selloSAT' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.selloSATColumn) = value
            End Set
        End Property

        Public Property fechaTimbrado() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.fechaTimbradoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fechaTimbrado' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.fechaTimbradoColumn) = value
            End Set
        End Property

        Public Property qr() As Byte()
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.qrColumn), Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'qr' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.qrColumn) = value
            End Set
        End Property

        Public Property total() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.totalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.totalColumn) = value
            End Set
        End Property

        Public Property certificadoSAT() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.certificadoSATColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'certificadoSAT' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.certificadoSATColumn) = value
            End Set
        End Property

        Public Property timbreFiscal() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.timbreFiscalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'timbreFiscal' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.timbreFiscalColumn) = value
            End Set
        End Property

        Public Property cadenaComplementoSellos() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.cadenaComplementoSellosColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cadenaComplementoSellos' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.cadenaComplementoSellosColumn) = value
            End Set
        End Property

        Public Property informacionPie() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.informacionPieColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'informacionPie' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.informacionPieColumn) = value
            End Set
        End Property

        Public Property finalPagina() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.finalPaginaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'finalPagina' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.finalPaginaColumn) = value
            End Set
        End Property

        Public Property complementoEnHTML() As String
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.complementoEnHTMLColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'complementoEnHTML' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.complementoEnHTMLColumn) = value
            End Set
        End Property

        Public Property logo() As Byte()
            Get
                Try
                    Return CType(Me(Me.tabledtDatosComplementoTraslado.logoColumn), Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'logo' in table 'dtDatosComplementoTraslado' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtDatosComplementoTraslado.logoColumn) = value
            End Set
        End Property

    End Class

    Partial Public Class dtMercanciaRow
        Inherits Global.System.Data.DataRow

        Private tabledtMercancia As dtMercanciaDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtMercancia = CType(Me.Table, dtMercanciaDataTable)
        End Sub

        Public Property claveArticuloInterna() As String
            Get
                Try
                    Return CType(Me(Me.tabledtMercancia.claveArticuloInternaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'claveArticuloInterna' in table 'dtMercancia' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMercancia.claveArticuloInternaColumn) = value
            End Set
        End Property

        Public Property descripcionInterna() As String
            Get
                Try
                    Return CType(Me(Me.tabledtMercancia.descripcionInternaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'descripcionInterna' in table 'dtMercancia' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMercancia.descripcionInternaColumn) = value
            End Set
        End Property

        Public Property claveUnidad() As String
            Get
                Try
                    Return CType(Me(Me.tabledtMercancia.claveUnidadColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'claveUnidad' in table 'dtMercancia' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMercancia.claveUnidadColumn) = value
            End Set
        End Property

        Public Property unidad() As String
            Get
                Try
                    Return CType(Me(Me.tabledtMercancia.unidadColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'unidad' in table 'dtMercancia' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMercancia.unidadColumn) = value
            End Set
        End Property

        Public Property unidades() As String
            Get
                Try
                    Return CType(Me(Me.tabledtMercancia.unidadesColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'unidades' in table 'dtMercancia' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMercancia.unidadesColumn) = value
            End Set
        End Property

        Public Property precio() As String
            Get
                Try
                    Return CType(Me(Me.tabledtMercancia.precioColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'precio' in table 'dtMercancia' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMercancia.precioColumn) = value
            End Set
        End Property

        Public Property importe() As String
            Get
                Try
                    Return CType(Me(Me.tabledtMercancia.importeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'importe' in table 'dtMercancia' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMercancia.importeColumn) = value
            End Set
        End Property

        Public Property claveFamiliaSAT() As String
            Get
                Try
                    Return CType(Me(Me.tabledtMercancia.claveFamiliaSATColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'claveFamiliaSAT' in table 'dtMercancia' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMercancia.claveFamiliaSATColumn) = value
            End Set
        End Property

    End Class

End Class
