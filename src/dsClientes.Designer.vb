'------------------------------------------------------------------------------
' Typed DataSet dsClientes: the report tables that the forms fill row by row and hand to
' the report. Written in the form of the DataSet designer's generated code, with the
' tables and columns (and their types) that the files set and read by name.
'------------------------------------------------------------------------------
Option Strict Off
Option Explicit On

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.Xml.Serialization.XmlRootAttribute("dsClientes")>
Partial Public Class dsClientes
    Inherits Global.System.Data.DataSet

    Private tableRptCotizacion As RptCotizacionDataTable
    Private tableRptCFDI_33A As RptCFDI_33ADataTable
    Private tableRptCFDI_33B As RptCFDI_33BDataTable
    Private tableRptCFDI_33C As RptCFDI_33CDataTable
    Private tableRptCFDI_InfoBancaria As RptCFDI_InfoBancariaDataTable
    Private tableRptCfdi_Facturas As RptCfdi_FacturasDataTable
    Private tableRptEntregaArtPromo As RptEntregaArtPromoDataTable
    Private tablerptPolizas As rptPolizasDataTable
    Private tableRptEdoCuentaCliente As RptEdoCuentaClienteDataTable
    Private tableRptRepVentas As RptRepVentasDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    <Global.System.ComponentModel.Browsable(False)>
    Public ReadOnly Property RptCotizacion() As RptCotizacionDataTable
        Get
            Return Me.tableRptCotizacion
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False)>
    Public ReadOnly Property RptCFDI_33A() As RptCFDI_33ADataTable
        Get
            Return Me.tableRptCFDI_33A
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False)>
    Public ReadOnly Property RptCFDI_33B() As RptCFDI_33BDataTable
        Get
            Return Me.tableRptCFDI_33B
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False)>
    Public ReadOnly Property RptCFDI_33C() As RptCFDI_33CDataTable
        Get
            Return Me.tableRptCFDI_33C
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False)>
    Public ReadOnly Property RptCFDI_InfoBancaria() As RptCFDI_InfoBancariaDataTable
        Get
            Return Me.tableRptCFDI_InfoBancaria
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False)>
    Public ReadOnly Property RptCfdi_Facturas() As RptCfdi_FacturasDataTable
        Get
            Return Me.tableRptCfdi_Facturas
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False)>
    Public ReadOnly Property RptEntregaArtPromo() As RptEntregaArtPromoDataTable
        Get
            Return Me.tableRptEntregaArtPromo
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False)>
    Public ReadOnly Property rptPolizas() As rptPolizasDataTable
        Get
            Return Me.tablerptPolizas
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False)>
    Public ReadOnly Property RptEdoCuentaCliente() As RptEdoCuentaClienteDataTable
        Get
            Return Me.tableRptEdoCuentaCliente
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False)>
    Public ReadOnly Property RptRepVentas() As RptRepVentasDataTable
        Get
            Return Me.tableRptRepVentas
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsClientes = CType(MyBase.Clone, dsClientes)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tableRptCotizacion = CType(MyBase.Tables("RptCotizacion"), RptCotizacionDataTable)
        If (Not (Me.tableRptCotizacion) Is Nothing) Then
            Me.tableRptCotizacion.InitVars
        End If
        Me.tableRptCFDI_33A = CType(MyBase.Tables("RptCFDI_33A"), RptCFDI_33ADataTable)
        If (Not (Me.tableRptCFDI_33A) Is Nothing) Then
            Me.tableRptCFDI_33A.InitVars
        End If
        Me.tableRptCFDI_33B = CType(MyBase.Tables("RptCFDI_33B"), RptCFDI_33BDataTable)
        If (Not (Me.tableRptCFDI_33B) Is Nothing) Then
            Me.tableRptCFDI_33B.InitVars
        End If
        Me.tableRptCFDI_33C = CType(MyBase.Tables("RptCFDI_33C"), RptCFDI_33CDataTable)
        If (Not (Me.tableRptCFDI_33C) Is Nothing) Then
            Me.tableRptCFDI_33C.InitVars
        End If
        Me.tableRptCFDI_InfoBancaria = CType(MyBase.Tables("RptCFDI_InfoBancaria"), RptCFDI_InfoBancariaDataTable)
        If (Not (Me.tableRptCFDI_InfoBancaria) Is Nothing) Then
            Me.tableRptCFDI_InfoBancaria.InitVars
        End If
        Me.tableRptCfdi_Facturas = CType(MyBase.Tables("RptCfdi_Facturas"), RptCfdi_FacturasDataTable)
        If (Not (Me.tableRptCfdi_Facturas) Is Nothing) Then
            Me.tableRptCfdi_Facturas.InitVars
        End If
        Me.tableRptEntregaArtPromo = CType(MyBase.Tables("RptEntregaArtPromo"), RptEntregaArtPromoDataTable)
        If (Not (Me.tableRptEntregaArtPromo) Is Nothing) Then
            Me.tableRptEntregaArtPromo.InitVars
        End If
        Me.tablerptPolizas = CType(MyBase.Tables("rptPolizas"), rptPolizasDataTable)
        If (Not (Me.tablerptPolizas) Is Nothing) Then
            Me.tablerptPolizas.InitVars
        End If
        Me.tableRptEdoCuentaCliente = CType(MyBase.Tables("RptEdoCuentaCliente"), RptEdoCuentaClienteDataTable)
        If (Not (Me.tableRptEdoCuentaCliente) Is Nothing) Then
            Me.tableRptEdoCuentaCliente.InitVars
        End If
        Me.tableRptRepVentas = CType(MyBase.Tables("RptRepVentas"), RptRepVentasDataTable)
        If (Not (Me.tableRptRepVentas) Is Nothing) Then
            Me.tableRptRepVentas.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "dsClientes"
        Me.EnforceConstraints = True
        Me.tableRptCotizacion = New RptCotizacionDataTable()
        MyBase.Tables.Add(Me.tableRptCotizacion)
        Me.tableRptCFDI_33A = New RptCFDI_33ADataTable()
        MyBase.Tables.Add(Me.tableRptCFDI_33A)
        Me.tableRptCFDI_33B = New RptCFDI_33BDataTable()
        MyBase.Tables.Add(Me.tableRptCFDI_33B)
        Me.tableRptCFDI_33C = New RptCFDI_33CDataTable()
        MyBase.Tables.Add(Me.tableRptCFDI_33C)
        Me.tableRptCFDI_InfoBancaria = New RptCFDI_InfoBancariaDataTable()
        MyBase.Tables.Add(Me.tableRptCFDI_InfoBancaria)
        Me.tableRptCfdi_Facturas = New RptCfdi_FacturasDataTable()
        MyBase.Tables.Add(Me.tableRptCfdi_Facturas)
        Me.tableRptEntregaArtPromo = New RptEntregaArtPromoDataTable()
        MyBase.Tables.Add(Me.tableRptEntregaArtPromo)
        Me.tablerptPolizas = New rptPolizasDataTable()
        MyBase.Tables.Add(Me.tablerptPolizas)
        Me.tableRptEdoCuentaCliente = New RptEdoCuentaClienteDataTable()
        MyBase.Tables.Add(Me.tableRptEdoCuentaCliente)
        Me.tableRptRepVentas = New RptRepVentasDataTable()
        MyBase.Tables.Add(Me.tableRptRepVentas)
    End Sub

    <Global.System.Serializable()>
    Partial Public Class RptCotizacionDataTable
        Inherits Global.System.Data.TypedTableBase(Of RptCotizacionRow)

        Private columnlogo As Global.System.Data.DataColumn
        Private columnNombreEmpresa As Global.System.Data.DataColumn
        Private columnRFCEmpresa As Global.System.Data.DataColumn
        Private columnTelefonoEmpresa As Global.System.Data.DataColumn
        Private columnDetalle1 As Global.System.Data.DataColumn
        Private columnDetalle2 As Global.System.Data.DataColumn
        Private columntipodocto As Global.System.Data.DataColumn
        Private columnfolio As Global.System.Data.DataColumn
        Private columnfecha As Global.System.Data.DataColumn
        Private columnmovimiento As Global.System.Data.DataColumn
        Private columnid_cliente As Global.System.Data.DataColumn
        Private columnNombre As Global.System.Data.DataColumn
        Private columndireccion As Global.System.Data.DataColumn
        Private columnentrecalles As Global.System.Data.DataColumn
        Private columncolonia As Global.System.Data.DataColumn
        Private columnciudad As Global.System.Data.DataColumn
        Private columnedo As Global.System.Data.DataColumn
        Private columnpais As Global.System.Data.DataColumn
        Private columncp As Global.System.Data.DataColumn
        Private columnrfc As Global.System.Data.DataColumn
        Private columnmoneda As Global.System.Data.DataColumn
        Private columntcambio As Global.System.Data.DataColumn
        Private columntipocredito As Global.System.Data.DataColumn
        Private columnPLAZO As Global.System.Data.DataColumn
        Private columnfechavence As Global.System.Data.DataColumn
        Private columnconcepto As Global.System.Data.DataColumn
        Private columnID_VENDEDOR As Global.System.Data.DataColumn
        Private columnNombreVendedor As Global.System.Data.DataColumn
        Private columnSobrePedido As Global.System.Data.DataColumn
        Private columnarticulo As Global.System.Data.DataColumn
        Private columnDescripcion As Global.System.Data.DataColumn
        Private columnunidadvta As Global.System.Data.DataColumn
        Private columncantidad As Global.System.Data.DataColumn
        Private columnprecioventa As Global.System.Data.DataColumn
        Private columnimporteart As Global.System.Data.DataColumn
        Private columnivaart As Global.System.Data.DataColumn
        Private columnimpuestoart As Global.System.Data.DataColumn
        Private columndescuentoart As Global.System.Data.DataColumn
        Private columnsubtotalart As Global.System.Data.DataColumn
        Private columnsubtotal As Global.System.Data.DataColumn
        Private columnimpuesto As Global.System.Data.DataColumn
        Private columndescuento As Global.System.Data.DataColumn
        Private columntotal As Global.System.Data.DataColumn
        Private columnCaso As Global.System.Data.DataColumn
        Private columnServicioTaller As Global.System.Data.DataColumn
        Private columnMecanico As Global.System.Data.DataColumn
        Private columnoc As Global.System.Data.DataColumn
        Private columnobservaciones As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "RptCotizacion"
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

        Public ReadOnly Property logoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlogo
            End Get
        End Property

        Public ReadOnly Property NombreEmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNombreEmpresa
            End Get
        End Property

        Public ReadOnly Property RFCEmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRFCEmpresa
            End Get
        End Property

        Public ReadOnly Property TelefonoEmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTelefonoEmpresa
            End Get
        End Property

        Public ReadOnly Property Detalle1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDetalle1
            End Get
        End Property

        Public ReadOnly Property Detalle2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDetalle2
            End Get
        End Property

        Public ReadOnly Property tipodoctoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntipodocto
            End Get
        End Property

        Public ReadOnly Property folioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfolio
            End Get
        End Property

        Public ReadOnly Property fechaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfecha
            End Get
        End Property

        Public ReadOnly Property movimientoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmovimiento
            End Get
        End Property

        Public ReadOnly Property id_clienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_cliente
            End Get
        End Property

        Public ReadOnly Property NombreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNombre
            End Get
        End Property

        Public ReadOnly Property direccionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndireccion
            End Get
        End Property

        Public ReadOnly Property entrecallesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnentrecalles
            End Get
        End Property

        Public ReadOnly Property coloniaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncolonia
            End Get
        End Property

        Public ReadOnly Property ciudadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnciudad
            End Get
        End Property

        Public ReadOnly Property edoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnedo
            End Get
        End Property

        Public ReadOnly Property paisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpais
            End Get
        End Property

        Public ReadOnly Property cpColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncp
            End Get
        End Property

        Public ReadOnly Property rfcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrfc
            End Get
        End Property

        Public ReadOnly Property monedaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmoneda
            End Get
        End Property

        Public ReadOnly Property tcambioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntcambio
            End Get
        End Property

        Public ReadOnly Property tipocreditoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntipocredito
            End Get
        End Property

        Public ReadOnly Property PLAZOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPLAZO
            End Get
        End Property

        Public ReadOnly Property fechavenceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfechavence
            End Get
        End Property

        Public ReadOnly Property conceptoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnconcepto
            End Get
        End Property

        Public ReadOnly Property ID_VENDEDORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_VENDEDOR
            End Get
        End Property

        Public ReadOnly Property NombreVendedorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNombreVendedor
            End Get
        End Property

        Public ReadOnly Property SobrePedidoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSobrePedido
            End Get
        End Property

        Public ReadOnly Property articuloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnarticulo
            End Get
        End Property

        Public ReadOnly Property DescripcionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescripcion
            End Get
        End Property

        Public ReadOnly Property unidadvtaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnunidadvta
            End Get
        End Property

        Public ReadOnly Property cantidadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncantidad
            End Get
        End Property

        Public ReadOnly Property precioventaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprecioventa
            End Get
        End Property

        Public ReadOnly Property importeartColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnimporteart
            End Get
        End Property

        Public ReadOnly Property ivaartColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnivaart
            End Get
        End Property

        Public ReadOnly Property impuestoartColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnimpuestoart
            End Get
        End Property

        Public ReadOnly Property descuentoartColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescuentoart
            End Get
        End Property

        Public ReadOnly Property subtotalartColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsubtotalart
            End Get
        End Property

        Public ReadOnly Property subtotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsubtotal
            End Get
        End Property

        Public ReadOnly Property impuestoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnimpuesto
            End Get
        End Property

        Public ReadOnly Property descuentoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescuento
            End Get
        End Property

        Public ReadOnly Property totalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal
            End Get
        End Property

        Public ReadOnly Property CasoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCaso
            End Get
        End Property

        Public ReadOnly Property ServicioTallerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnServicioTaller
            End Get
        End Property

        Public ReadOnly Property MecanicoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMecanico
            End Get
        End Property

        Public ReadOnly Property ocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnoc
            End Get
        End Property

        Public ReadOnly Property observacionesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobservaciones
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As RptCotizacionRow
            Get
                Return CType(Me.Rows(index), RptCotizacionRow)
            End Get
        End Property

        Public Overloads Sub AddRptCotizacionRow(ByVal row As RptCotizacionRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewRptCotizacionRow() As RptCotizacionRow
            Return CType(Me.NewRow, RptCotizacionRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RptCotizacionDataTable = CType(MyBase.Clone, RptCotizacionDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RptCotizacionDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnlogo = MyBase.Columns("logo")
            Me.columnNombreEmpresa = MyBase.Columns("NombreEmpresa")
            Me.columnRFCEmpresa = MyBase.Columns("RFCEmpresa")
            Me.columnTelefonoEmpresa = MyBase.Columns("TelefonoEmpresa")
            Me.columnDetalle1 = MyBase.Columns("Detalle1")
            Me.columnDetalle2 = MyBase.Columns("Detalle2")
            Me.columntipodocto = MyBase.Columns("tipodocto")
            Me.columnfolio = MyBase.Columns("folio")
            Me.columnfecha = MyBase.Columns("fecha")
            Me.columnmovimiento = MyBase.Columns("movimiento")
            Me.columnid_cliente = MyBase.Columns("id_cliente")
            Me.columnNombre = MyBase.Columns("Nombre")
            Me.columndireccion = MyBase.Columns("direccion")
            Me.columnentrecalles = MyBase.Columns("entrecalles")
            Me.columncolonia = MyBase.Columns("colonia")
            Me.columnciudad = MyBase.Columns("ciudad")
            Me.columnedo = MyBase.Columns("edo")
            Me.columnpais = MyBase.Columns("pais")
            Me.columncp = MyBase.Columns("cp")
            Me.columnrfc = MyBase.Columns("rfc")
            Me.columnmoneda = MyBase.Columns("moneda")
            Me.columntcambio = MyBase.Columns("tcambio")
            Me.columntipocredito = MyBase.Columns("tipocredito")
            Me.columnPLAZO = MyBase.Columns("PLAZO")
            Me.columnfechavence = MyBase.Columns("fechavence")
            Me.columnconcepto = MyBase.Columns("concepto")
            Me.columnID_VENDEDOR = MyBase.Columns("ID_VENDEDOR")
            Me.columnNombreVendedor = MyBase.Columns("NombreVendedor")
            Me.columnSobrePedido = MyBase.Columns("SobrePedido")
            Me.columnarticulo = MyBase.Columns("articulo")
            Me.columnDescripcion = MyBase.Columns("Descripcion")
            Me.columnunidadvta = MyBase.Columns("unidadvta")
            Me.columncantidad = MyBase.Columns("cantidad")
            Me.columnprecioventa = MyBase.Columns("precioventa")
            Me.columnimporteart = MyBase.Columns("importeart")
            Me.columnivaart = MyBase.Columns("ivaart")
            Me.columnimpuestoart = MyBase.Columns("impuestoart")
            Me.columndescuentoart = MyBase.Columns("descuentoart")
            Me.columnsubtotalart = MyBase.Columns("subtotalart")
            Me.columnsubtotal = MyBase.Columns("subtotal")
            Me.columnimpuesto = MyBase.Columns("impuesto")
            Me.columndescuento = MyBase.Columns("descuento")
            Me.columntotal = MyBase.Columns("total")
            Me.columnCaso = MyBase.Columns("Caso")
            Me.columnServicioTaller = MyBase.Columns("ServicioTaller")
            Me.columnMecanico = MyBase.Columns("Mecanico")
            Me.columnoc = MyBase.Columns("oc")
            Me.columnobservaciones = MyBase.Columns("observaciones")
        End Sub

        Private Sub InitClass()
            Me.columnlogo = New Global.System.Data.DataColumn("logo", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlogo)
            Me.columnNombreEmpresa = New Global.System.Data.DataColumn("NombreEmpresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNombreEmpresa)
            Me.columnRFCEmpresa = New Global.System.Data.DataColumn("RFCEmpresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRFCEmpresa)
            Me.columnTelefonoEmpresa = New Global.System.Data.DataColumn("TelefonoEmpresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTelefonoEmpresa)
            Me.columnDetalle1 = New Global.System.Data.DataColumn("Detalle1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDetalle1)
            Me.columnDetalle2 = New Global.System.Data.DataColumn("Detalle2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDetalle2)
            Me.columntipodocto = New Global.System.Data.DataColumn("tipodocto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntipodocto)
            Me.columnfolio = New Global.System.Data.DataColumn("folio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfolio)
            Me.columnfecha = New Global.System.Data.DataColumn("fecha", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfecha)
            Me.columnmovimiento = New Global.System.Data.DataColumn("movimiento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmovimiento)
            Me.columnid_cliente = New Global.System.Data.DataColumn("id_cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_cliente)
            Me.columnNombre = New Global.System.Data.DataColumn("Nombre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNombre)
            Me.columndireccion = New Global.System.Data.DataColumn("direccion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndireccion)
            Me.columnentrecalles = New Global.System.Data.DataColumn("entrecalles", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnentrecalles)
            Me.columncolonia = New Global.System.Data.DataColumn("colonia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncolonia)
            Me.columnciudad = New Global.System.Data.DataColumn("ciudad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnciudad)
            Me.columnedo = New Global.System.Data.DataColumn("edo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnedo)
            Me.columnpais = New Global.System.Data.DataColumn("pais", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpais)
            Me.columncp = New Global.System.Data.DataColumn("cp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncp)
            Me.columnrfc = New Global.System.Data.DataColumn("rfc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrfc)
            Me.columnmoneda = New Global.System.Data.DataColumn("moneda", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmoneda)
            Me.columntcambio = New Global.System.Data.DataColumn("tcambio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntcambio)
            Me.columntipocredito = New Global.System.Data.DataColumn("tipocredito", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntipocredito)
            Me.columnPLAZO = New Global.System.Data.DataColumn("PLAZO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPLAZO)
            Me.columnfechavence = New Global.System.Data.DataColumn("fechavence", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfechavence)
            Me.columnconcepto = New Global.System.Data.DataColumn("concepto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnconcepto)
            Me.columnID_VENDEDOR = New Global.System.Data.DataColumn("ID_VENDEDOR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_VENDEDOR)
            Me.columnNombreVendedor = New Global.System.Data.DataColumn("NombreVendedor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNombreVendedor)
            Me.columnSobrePedido = New Global.System.Data.DataColumn("SobrePedido", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSobrePedido)
            Me.columnarticulo = New Global.System.Data.DataColumn("articulo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnarticulo)
            Me.columnDescripcion = New Global.System.Data.DataColumn("Descripcion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescripcion)
            Me.columnunidadvta = New Global.System.Data.DataColumn("unidadvta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnunidadvta)
            Me.columncantidad = New Global.System.Data.DataColumn("cantidad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncantidad)
            Me.columnprecioventa = New Global.System.Data.DataColumn("precioventa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprecioventa)
            Me.columnimporteart = New Global.System.Data.DataColumn("importeart", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnimporteart)
            Me.columnivaart = New Global.System.Data.DataColumn("ivaart", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnivaart)
            Me.columnimpuestoart = New Global.System.Data.DataColumn("impuestoart", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnimpuestoart)
            Me.columndescuentoart = New Global.System.Data.DataColumn("descuentoart", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescuentoart)
            Me.columnsubtotalart = New Global.System.Data.DataColumn("subtotalart", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsubtotalart)
            Me.columnsubtotal = New Global.System.Data.DataColumn("subtotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsubtotal)
            Me.columnimpuesto = New Global.System.Data.DataColumn("impuesto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnimpuesto)
            Me.columndescuento = New Global.System.Data.DataColumn("descuento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescuento)
            Me.columntotal = New Global.System.Data.DataColumn("total", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal)
            Me.columnCaso = New Global.System.Data.DataColumn("Caso", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCaso)
            Me.columnServicioTaller = New Global.System.Data.DataColumn("ServicioTaller", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnServicioTaller)
            Me.columnMecanico = New Global.System.Data.DataColumn("Mecanico", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMecanico)
            Me.columnoc = New Global.System.Data.DataColumn("oc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnoc)
            Me.columnobservaciones = New Global.System.Data.DataColumn("observaciones", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobservaciones)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RptCotizacionRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RptCotizacionRow)
        End Function

    End Class

    <Global.System.Serializable()>
    Partial Public Class RptCFDI_33ADataTable
        Inherits Global.System.Data.TypedTableBase(Of RptCFDI_33ARow)

        Private columnversionCFDI As Global.System.Data.DataColumn
        Private columnuuid As Global.System.Data.DataColumn
        Private columnfechatimbrado As Global.System.Data.DataColumn
        Private columnsellocfd As Global.System.Data.DataColumn
        Private columnsellosat As Global.System.Data.DataColumn
        Private columnnocertificado As Global.System.Data.DataColumn
        Private columnnocertificadosat As Global.System.Data.DataColumn
        Private columncadenasat As Global.System.Data.DataColumn
        Private columnnombreempresa As Global.System.Data.DataColumn
        Private columndetalle1 As Global.System.Data.DataColumn
        Private columntelefonoempresa As Global.System.Data.DataColumn
        Private columndetalle2 As Global.System.Data.DataColumn
        Private columnrfcempresa As Global.System.Data.DataColumn
        Private columnlugarexpedicion As Global.System.Data.DataColumn
        Private columnregimenfiscal As Global.System.Data.DataColumn
        Private columnusocfdi As Global.System.Data.DataColumn
        Private columnmetodopago As Global.System.Data.DataColumn
        Private columnformapago As Global.System.Data.DataColumn
        Private columnnoctapago As Global.System.Data.DataColumn
        Private columnmoneda As Global.System.Data.DataColumn
        Private columntcambio As Global.System.Data.DataColumn
        Private columnobservaciones As Global.System.Data.DataColumn
        Private columntipodocto As Global.System.Data.DataColumn
        Private columnseriefiscal As Global.System.Data.DataColumn
        Private columnfolio As Global.System.Data.DataColumn
        Private columnfecha As Global.System.Data.DataColumn
        Private columnmovimiento As Global.System.Data.DataColumn
        Private columnid_cliente As Global.System.Data.DataColumn
        Private columnnombre As Global.System.Data.DataColumn
        Private columnregimen_cliente As Global.System.Data.DataColumn
        Private columnrfc As Global.System.Data.DataColumn
        Private columndireccion As Global.System.Data.DataColumn
        Private columnentrecalles As Global.System.Data.DataColumn
        Private columncolonia As Global.System.Data.DataColumn
        Private columnciudad As Global.System.Data.DataColumn
        Private columnedo As Global.System.Data.DataColumn
        Private columnpais As Global.System.Data.DataColumn
        Private columncp As Global.System.Data.DataColumn
        Private columntipocredito As Global.System.Data.DataColumn
        Private columnplazo As Global.System.Data.DataColumn
        Private columnfechavence As Global.System.Data.DataColumn
        Private columnconcepto As Global.System.Data.DataColumn
        Private columnid_vendedor As Global.System.Data.DataColumn
        Private columnnombrevendedor As Global.System.Data.DataColumn
        Private columnemailvendedor As Global.System.Data.DataColumn
        Private columnc_claveprodserv As Global.System.Data.DataColumn
        Private columnc_claveunidad As Global.System.Data.DataColumn
        Private columnarticulo As Global.System.Data.DataColumn
        Private columndescripcion As Global.System.Data.DataColumn
        Private columnunidadvta As Global.System.Data.DataColumn
        Private columncantidad As Global.System.Data.DataColumn
        Private columnprecioventa As Global.System.Data.DataColumn
        Private columnimporteart As Global.System.Data.DataColumn
        Private columnivaart As Global.System.Data.DataColumn
        Private columnimpuesto As Global.System.Data.DataColumn
        Private columnimpuestoart As Global.System.Data.DataColumn
        Private columndescuentoart As Global.System.Data.DataColumn
        Private columnsubtotalart As Global.System.Data.DataColumn
        Private columnsubtotal As Global.System.Data.DataColumn
        Private columnimpuestos As Global.System.Data.DataColumn
        Private columnimpuestosret As Global.System.Data.DataColumn
        Private columndescuentos As Global.System.Data.DataColumn
        Private columntotal As Global.System.Data.DataColumn
        Private columnrenglones As Global.System.Data.DataColumn
        Private columncaso As Global.System.Data.DataColumn
        Private columnserviciotaller As Global.System.Data.DataColumn
        Private columnmecanico As Global.System.Data.DataColumn
        Private columnCfdi_TipoRelacion As Global.System.Data.DataColumn
        Private columnCFDI_Rel As Global.System.Data.DataColumn
        Private columnImporteconLetra As Global.System.Data.DataColumn
        Private columnqr As Global.System.Data.DataColumn
        Private columnlogo As Global.System.Data.DataColumn
        Private columnExpedidoEn As Global.System.Data.DataColumn
        Private columnoc As Global.System.Data.DataColumn
        Private columnText_CCPorte As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "RptCFDI_33A"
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

        Public ReadOnly Property versionCFDIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnversionCFDI
            End Get
        End Property

        Public ReadOnly Property uuidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnuuid
            End Get
        End Property

        Public ReadOnly Property fechatimbradoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfechatimbrado
            End Get
        End Property

        Public ReadOnly Property sellocfdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsellocfd
            End Get
        End Property

        Public ReadOnly Property sellosatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsellosat
            End Get
        End Property

        Public ReadOnly Property nocertificadoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnocertificado
            End Get
        End Property

        Public ReadOnly Property nocertificadosatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnocertificadosat
            End Get
        End Property

        Public ReadOnly Property cadenasatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncadenasat
            End Get
        End Property

        Public ReadOnly Property nombreempresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnombreempresa
            End Get
        End Property

        Public ReadOnly Property detalle1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndetalle1
            End Get
        End Property

        Public ReadOnly Property telefonoempresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntelefonoempresa
            End Get
        End Property

        Public ReadOnly Property detalle2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndetalle2
            End Get
        End Property

        Public ReadOnly Property rfcempresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrfcempresa
            End Get
        End Property

        Public ReadOnly Property lugarexpedicionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlugarexpedicion
            End Get
        End Property

        Public ReadOnly Property regimenfiscalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnregimenfiscal
            End Get
        End Property

        Public ReadOnly Property usocfdiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnusocfdi
            End Get
        End Property

        Public ReadOnly Property metodopagoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmetodopago
            End Get
        End Property

        Public ReadOnly Property formapagoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnformapago
            End Get
        End Property

        Public ReadOnly Property noctapagoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnoctapago
            End Get
        End Property

        Public ReadOnly Property monedaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmoneda
            End Get
        End Property

        Public ReadOnly Property tcambioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntcambio
            End Get
        End Property

        Public ReadOnly Property observacionesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobservaciones
            End Get
        End Property

        Public ReadOnly Property tipodoctoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntipodocto
            End Get
        End Property

        Public ReadOnly Property seriefiscalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnseriefiscal
            End Get
        End Property

        Public ReadOnly Property folioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfolio
            End Get
        End Property

        Public ReadOnly Property fechaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfecha
            End Get
        End Property

        Public ReadOnly Property movimientoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmovimiento
            End Get
        End Property

        Public ReadOnly Property id_clienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_cliente
            End Get
        End Property

        Public ReadOnly Property nombreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnombre
            End Get
        End Property

        Public ReadOnly Property regimen_clienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnregimen_cliente
            End Get
        End Property

        Public ReadOnly Property rfcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrfc
            End Get
        End Property

        Public ReadOnly Property direccionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndireccion
            End Get
        End Property

        Public ReadOnly Property entrecallesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnentrecalles
            End Get
        End Property

        Public ReadOnly Property coloniaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncolonia
            End Get
        End Property

        Public ReadOnly Property ciudadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnciudad
            End Get
        End Property

        Public ReadOnly Property edoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnedo
            End Get
        End Property

        Public ReadOnly Property paisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpais
            End Get
        End Property

        Public ReadOnly Property cpColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncp
            End Get
        End Property

        Public ReadOnly Property tipocreditoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntipocredito
            End Get
        End Property

        Public ReadOnly Property plazoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnplazo
            End Get
        End Property

        Public ReadOnly Property fechavenceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfechavence
            End Get
        End Property

        Public ReadOnly Property conceptoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnconcepto
            End Get
        End Property

        Public ReadOnly Property id_vendedorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_vendedor
            End Get
        End Property

        Public ReadOnly Property nombrevendedorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnombrevendedor
            End Get
        End Property

        Public ReadOnly Property emailvendedorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnemailvendedor
            End Get
        End Property

        Public ReadOnly Property c_claveprodservColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnc_claveprodserv
            End Get
        End Property

        Public ReadOnly Property c_claveunidadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnc_claveunidad
            End Get
        End Property

        Public ReadOnly Property articuloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnarticulo
            End Get
        End Property

        Public ReadOnly Property descripcionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescripcion
            End Get
        End Property

        Public ReadOnly Property unidadvtaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnunidadvta
            End Get
        End Property

        Public ReadOnly Property cantidadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncantidad
            End Get
        End Property

        Public ReadOnly Property precioventaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprecioventa
            End Get
        End Property

        Public ReadOnly Property importeartColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnimporteart
            End Get
        End Property

        Public ReadOnly Property ivaartColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnivaart
            End Get
        End Property

        Public ReadOnly Property impuestoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnimpuesto
            End Get
        End Property

        Public ReadOnly Property impuestoartColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnimpuestoart
            End Get
        End Property

        Public ReadOnly Property descuentoartColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescuentoart
            End Get
        End Property

        Public ReadOnly Property subtotalartColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsubtotalart
            End Get
        End Property

        Public ReadOnly Property subtotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsubtotal
            End Get
        End Property

        Public ReadOnly Property impuestosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnimpuestos
            End Get
        End Property

        Public ReadOnly Property impuestosretColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnimpuestosret
            End Get
        End Property

        Public ReadOnly Property descuentosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescuentos
            End Get
        End Property

        Public ReadOnly Property totalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal
            End Get
        End Property

        Public ReadOnly Property renglonesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrenglones
            End Get
        End Property

        Public ReadOnly Property casoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncaso
            End Get
        End Property

        Public ReadOnly Property serviciotallerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnserviciotaller
            End Get
        End Property

        Public ReadOnly Property mecanicoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmecanico
            End Get
        End Property

        Public ReadOnly Property Cfdi_TipoRelacionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCfdi_TipoRelacion
            End Get
        End Property

        Public ReadOnly Property CFDI_RelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCFDI_Rel
            End Get
        End Property

        Public ReadOnly Property ImporteconLetraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImporteconLetra
            End Get
        End Property

        Public ReadOnly Property qrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnqr
            End Get
        End Property

        Public ReadOnly Property logoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlogo
            End Get
        End Property

        Public ReadOnly Property ExpedidoEnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExpedidoEn
            End Get
        End Property

        Public ReadOnly Property ocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnoc
            End Get
        End Property

        Public ReadOnly Property Text_CCPorteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnText_CCPorte
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As RptCFDI_33ARow
            Get
                Return CType(Me.Rows(index), RptCFDI_33ARow)
            End Get
        End Property

        Public Overloads Sub AddRptCFDI_33ARow(ByVal row As RptCFDI_33ARow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewRptCFDI_33ARow() As RptCFDI_33ARow
            Return CType(Me.NewRow, RptCFDI_33ARow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RptCFDI_33ADataTable = CType(MyBase.Clone, RptCFDI_33ADataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RptCFDI_33ADataTable()
        End Function

        Friend Sub InitVars()
            Me.columnversionCFDI = MyBase.Columns("versionCFDI")
            Me.columnuuid = MyBase.Columns("uuid")
            Me.columnfechatimbrado = MyBase.Columns("fechatimbrado")
            Me.columnsellocfd = MyBase.Columns("sellocfd")
            Me.columnsellosat = MyBase.Columns("sellosat")
            Me.columnnocertificado = MyBase.Columns("nocertificado")
            Me.columnnocertificadosat = MyBase.Columns("nocertificadosat")
            Me.columncadenasat = MyBase.Columns("cadenasat")
            Me.columnnombreempresa = MyBase.Columns("nombreempresa")
            Me.columndetalle1 = MyBase.Columns("detalle1")
            Me.columntelefonoempresa = MyBase.Columns("telefonoempresa")
            Me.columndetalle2 = MyBase.Columns("detalle2")
            Me.columnrfcempresa = MyBase.Columns("rfcempresa")
            Me.columnlugarexpedicion = MyBase.Columns("lugarexpedicion")
            Me.columnregimenfiscal = MyBase.Columns("regimenfiscal")
            Me.columnusocfdi = MyBase.Columns("usocfdi")
            Me.columnmetodopago = MyBase.Columns("metodopago")
            Me.columnformapago = MyBase.Columns("formapago")
            Me.columnnoctapago = MyBase.Columns("noctapago")
            Me.columnmoneda = MyBase.Columns("moneda")
            Me.columntcambio = MyBase.Columns("tcambio")
            Me.columnobservaciones = MyBase.Columns("observaciones")
            Me.columntipodocto = MyBase.Columns("tipodocto")
            Me.columnseriefiscal = MyBase.Columns("seriefiscal")
            Me.columnfolio = MyBase.Columns("folio")
            Me.columnfecha = MyBase.Columns("fecha")
            Me.columnmovimiento = MyBase.Columns("movimiento")
            Me.columnid_cliente = MyBase.Columns("id_cliente")
            Me.columnnombre = MyBase.Columns("nombre")
            Me.columnregimen_cliente = MyBase.Columns("regimen_cliente")
            Me.columnrfc = MyBase.Columns("rfc")
            Me.columndireccion = MyBase.Columns("direccion")
            Me.columnentrecalles = MyBase.Columns("entrecalles")
            Me.columncolonia = MyBase.Columns("colonia")
            Me.columnciudad = MyBase.Columns("ciudad")
            Me.columnedo = MyBase.Columns("edo")
            Me.columnpais = MyBase.Columns("pais")
            Me.columncp = MyBase.Columns("cp")
            Me.columntipocredito = MyBase.Columns("tipocredito")
            Me.columnplazo = MyBase.Columns("plazo")
            Me.columnfechavence = MyBase.Columns("fechavence")
            Me.columnconcepto = MyBase.Columns("concepto")
            Me.columnid_vendedor = MyBase.Columns("id_vendedor")
            Me.columnnombrevendedor = MyBase.Columns("nombrevendedor")
            Me.columnemailvendedor = MyBase.Columns("emailvendedor")
            Me.columnc_claveprodserv = MyBase.Columns("c_claveprodserv")
            Me.columnc_claveunidad = MyBase.Columns("c_claveunidad")
            Me.columnarticulo = MyBase.Columns("articulo")
            Me.columndescripcion = MyBase.Columns("descripcion")
            Me.columnunidadvta = MyBase.Columns("unidadvta")
            Me.columncantidad = MyBase.Columns("cantidad")
            Me.columnprecioventa = MyBase.Columns("precioventa")
            Me.columnimporteart = MyBase.Columns("importeart")
            Me.columnivaart = MyBase.Columns("ivaart")
            Me.columnimpuesto = MyBase.Columns("impuesto")
            Me.columnimpuestoart = MyBase.Columns("impuestoart")
            Me.columndescuentoart = MyBase.Columns("descuentoart")
            Me.columnsubtotalart = MyBase.Columns("subtotalart")
            Me.columnsubtotal = MyBase.Columns("subtotal")
            Me.columnimpuestos = MyBase.Columns("impuestos")
            Me.columnimpuestosret = MyBase.Columns("impuestosret")
            Me.columndescuentos = MyBase.Columns("descuentos")
            Me.columntotal = MyBase.Columns("total")
            Me.columnrenglones = MyBase.Columns("renglones")
            Me.columncaso = MyBase.Columns("caso")
            Me.columnserviciotaller = MyBase.Columns("serviciotaller")
            Me.columnmecanico = MyBase.Columns("mecanico")
            Me.columnCfdi_TipoRelacion = MyBase.Columns("Cfdi_TipoRelacion")
            Me.columnCFDI_Rel = MyBase.Columns("CFDI_Rel")
            Me.columnImporteconLetra = MyBase.Columns("ImporteconLetra")
            Me.columnqr = MyBase.Columns("qr")
            Me.columnlogo = MyBase.Columns("logo")
            Me.columnExpedidoEn = MyBase.Columns("ExpedidoEn")
            Me.columnoc = MyBase.Columns("oc")
            Me.columnText_CCPorte = MyBase.Columns("Text_CCPorte")
        End Sub

        Private Sub InitClass()
            Me.columnversionCFDI = New Global.System.Data.DataColumn("versionCFDI", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnversionCFDI)
            Me.columnuuid = New Global.System.Data.DataColumn("uuid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnuuid)
            Me.columnfechatimbrado = New Global.System.Data.DataColumn("fechatimbrado", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfechatimbrado)
            Me.columnsellocfd = New Global.System.Data.DataColumn("sellocfd", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsellocfd)
            Me.columnsellosat = New Global.System.Data.DataColumn("sellosat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsellosat)
            Me.columnnocertificado = New Global.System.Data.DataColumn("nocertificado", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnocertificado)
            Me.columnnocertificadosat = New Global.System.Data.DataColumn("nocertificadosat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnocertificadosat)
            Me.columncadenasat = New Global.System.Data.DataColumn("cadenasat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncadenasat)
            Me.columnnombreempresa = New Global.System.Data.DataColumn("nombreempresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnombreempresa)
            Me.columndetalle1 = New Global.System.Data.DataColumn("detalle1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndetalle1)
            Me.columntelefonoempresa = New Global.System.Data.DataColumn("telefonoempresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntelefonoempresa)
            Me.columndetalle2 = New Global.System.Data.DataColumn("detalle2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndetalle2)
            Me.columnrfcempresa = New Global.System.Data.DataColumn("rfcempresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrfcempresa)
            Me.columnlugarexpedicion = New Global.System.Data.DataColumn("lugarexpedicion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlugarexpedicion)
            Me.columnregimenfiscal = New Global.System.Data.DataColumn("regimenfiscal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnregimenfiscal)
            Me.columnusocfdi = New Global.System.Data.DataColumn("usocfdi", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnusocfdi)
            Me.columnmetodopago = New Global.System.Data.DataColumn("metodopago", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmetodopago)
            Me.columnformapago = New Global.System.Data.DataColumn("formapago", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnformapago)
            Me.columnnoctapago = New Global.System.Data.DataColumn("noctapago", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnoctapago)
            Me.columnmoneda = New Global.System.Data.DataColumn("moneda", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmoneda)
            Me.columntcambio = New Global.System.Data.DataColumn("tcambio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntcambio)
            Me.columnobservaciones = New Global.System.Data.DataColumn("observaciones", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobservaciones)
            Me.columntipodocto = New Global.System.Data.DataColumn("tipodocto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntipodocto)
            Me.columnseriefiscal = New Global.System.Data.DataColumn("seriefiscal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnseriefiscal)
            Me.columnfolio = New Global.System.Data.DataColumn("folio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfolio)
            Me.columnfecha = New Global.System.Data.DataColumn("fecha", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfecha)
            Me.columnmovimiento = New Global.System.Data.DataColumn("movimiento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmovimiento)
            Me.columnid_cliente = New Global.System.Data.DataColumn("id_cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_cliente)
            Me.columnnombre = New Global.System.Data.DataColumn("nombre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnombre)
            Me.columnregimen_cliente = New Global.System.Data.DataColumn("regimen_cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnregimen_cliente)
            Me.columnrfc = New Global.System.Data.DataColumn("rfc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrfc)
            Me.columndireccion = New Global.System.Data.DataColumn("direccion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndireccion)
            Me.columnentrecalles = New Global.System.Data.DataColumn("entrecalles", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnentrecalles)
            Me.columncolonia = New Global.System.Data.DataColumn("colonia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncolonia)
            Me.columnciudad = New Global.System.Data.DataColumn("ciudad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnciudad)
            Me.columnedo = New Global.System.Data.DataColumn("edo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnedo)
            Me.columnpais = New Global.System.Data.DataColumn("pais", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpais)
            Me.columncp = New Global.System.Data.DataColumn("cp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncp)
            Me.columntipocredito = New Global.System.Data.DataColumn("tipocredito", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntipocredito)
            Me.columnplazo = New Global.System.Data.DataColumn("plazo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnplazo)
            Me.columnfechavence = New Global.System.Data.DataColumn("fechavence", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfechavence)
            Me.columnconcepto = New Global.System.Data.DataColumn("concepto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnconcepto)
            Me.columnid_vendedor = New Global.System.Data.DataColumn("id_vendedor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_vendedor)
            Me.columnnombrevendedor = New Global.System.Data.DataColumn("nombrevendedor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnombrevendedor)
            Me.columnemailvendedor = New Global.System.Data.DataColumn("emailvendedor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemailvendedor)
            Me.columnc_claveprodserv = New Global.System.Data.DataColumn("c_claveprodserv", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnc_claveprodserv)
            Me.columnc_claveunidad = New Global.System.Data.DataColumn("c_claveunidad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnc_claveunidad)
            Me.columnarticulo = New Global.System.Data.DataColumn("articulo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnarticulo)
            Me.columndescripcion = New Global.System.Data.DataColumn("descripcion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescripcion)
            Me.columnunidadvta = New Global.System.Data.DataColumn("unidadvta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnunidadvta)
            Me.columncantidad = New Global.System.Data.DataColumn("cantidad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncantidad)
            Me.columnprecioventa = New Global.System.Data.DataColumn("precioventa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprecioventa)
            Me.columnimporteart = New Global.System.Data.DataColumn("importeart", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnimporteart)
            Me.columnivaart = New Global.System.Data.DataColumn("ivaart", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnivaart)
            Me.columnimpuesto = New Global.System.Data.DataColumn("impuesto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnimpuesto)
            Me.columnimpuestoart = New Global.System.Data.DataColumn("impuestoart", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnimpuestoart)
            Me.columndescuentoart = New Global.System.Data.DataColumn("descuentoart", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescuentoart)
            Me.columnsubtotalart = New Global.System.Data.DataColumn("subtotalart", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsubtotalart)
            Me.columnsubtotal = New Global.System.Data.DataColumn("subtotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsubtotal)
            Me.columnimpuestos = New Global.System.Data.DataColumn("impuestos", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnimpuestos)
            Me.columnimpuestosret = New Global.System.Data.DataColumn("impuestosret", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnimpuestosret)
            Me.columndescuentos = New Global.System.Data.DataColumn("descuentos", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescuentos)
            Me.columntotal = New Global.System.Data.DataColumn("total", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal)
            Me.columnrenglones = New Global.System.Data.DataColumn("renglones", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrenglones)
            Me.columncaso = New Global.System.Data.DataColumn("caso", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncaso)
            Me.columnserviciotaller = New Global.System.Data.DataColumn("serviciotaller", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnserviciotaller)
            Me.columnmecanico = New Global.System.Data.DataColumn("mecanico", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmecanico)
            Me.columnCfdi_TipoRelacion = New Global.System.Data.DataColumn("Cfdi_TipoRelacion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCfdi_TipoRelacion)
            Me.columnCFDI_Rel = New Global.System.Data.DataColumn("CFDI_Rel", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCFDI_Rel)
            Me.columnImporteconLetra = New Global.System.Data.DataColumn("ImporteconLetra", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImporteconLetra)
            Me.columnqr = New Global.System.Data.DataColumn("qr", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnqr)
            Me.columnlogo = New Global.System.Data.DataColumn("logo", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlogo)
            Me.columnExpedidoEn = New Global.System.Data.DataColumn("ExpedidoEn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExpedidoEn)
            Me.columnoc = New Global.System.Data.DataColumn("oc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnoc)
            Me.columnText_CCPorte = New Global.System.Data.DataColumn("Text_CCPorte", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnText_CCPorte)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RptCFDI_33ARow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RptCFDI_33ARow)
        End Function

    End Class

    <Global.System.Serializable()>
    Partial Public Class RptCFDI_33BDataTable
        Inherits Global.System.Data.TypedTableBase(Of RptCFDI_33BRow)

        Private columnversionCFDI As Global.System.Data.DataColumn
        Private columnuuid As Global.System.Data.DataColumn
        Private columnfechatimbrado As Global.System.Data.DataColumn
        Private columnsellocfd As Global.System.Data.DataColumn
        Private columnsellosat As Global.System.Data.DataColumn
        Private columnnocertificado As Global.System.Data.DataColumn
        Private columnnocertificadosat As Global.System.Data.DataColumn
        Private columncadenasat As Global.System.Data.DataColumn
        Private columnnombreempresa As Global.System.Data.DataColumn
        Private columndetalle1 As Global.System.Data.DataColumn
        Private columntelefonoempresa As Global.System.Data.DataColumn
        Private columndetalle2 As Global.System.Data.DataColumn
        Private columnrfcempresa As Global.System.Data.DataColumn
        Private columnlugarexpedicion As Global.System.Data.DataColumn
        Private columnregimenfiscal As Global.System.Data.DataColumn
        Private columnusocfdi As Global.System.Data.DataColumn
        Private columnmetodopago As Global.System.Data.DataColumn
        Private columnformapago As Global.System.Data.DataColumn
        Private columnnoctapago As Global.System.Data.DataColumn
        Private columnmoneda As Global.System.Data.DataColumn
        Private columntcambio As Global.System.Data.DataColumn
        Private columnobservaciones As Global.System.Data.DataColumn
        Private columntipodocto As Global.System.Data.DataColumn
        Private columnseriefiscal As Global.System.Data.DataColumn
        Private columnfolio As Global.System.Data.DataColumn
        Private columnfecha As Global.System.Data.DataColumn
        Private columnmovimiento As Global.System.Data.DataColumn
        Private columnid_cliente As Global.System.Data.DataColumn
        Private columnnombre As Global.System.Data.DataColumn
        Private columnregimen_cliente As Global.System.Data.DataColumn
        Private columnrfc As Global.System.Data.DataColumn
        Private columndireccion As Global.System.Data.DataColumn
        Private columnentrecalles As Global.System.Data.DataColumn
        Private columncolonia As Global.System.Data.DataColumn
        Private columnciudad As Global.System.Data.DataColumn
        Private columnedo As Global.System.Data.DataColumn
        Private columnpais As Global.System.Data.DataColumn
        Private columncp As Global.System.Data.DataColumn
        Private columnconcepto As Global.System.Data.DataColumn
        Private columnid_vendedor As Global.System.Data.DataColumn
        Private columnnombrevendedor As Global.System.Data.DataColumn
        Private columnemailvendedor As Global.System.Data.DataColumn
        Private columnc_claveprodserv As Global.System.Data.DataColumn
        Private columnc_claveunidad As Global.System.Data.DataColumn
        Private columnarticulo As Global.System.Data.DataColumn
        Private columndescripcion As Global.System.Data.DataColumn
        Private columnunidadvta As Global.System.Data.DataColumn
        Private columncantidad As Global.System.Data.DataColumn
        Private columnprecioventa As Global.System.Data.DataColumn
        Private columnimporteart As Global.System.Data.DataColumn
        Private columnivaart As Global.System.Data.DataColumn
        Private columnimpuesto As Global.System.Data.DataColumn
        Private columnimpuestoart As Global.System.Data.DataColumn
        Private columnsubtotalart As Global.System.Data.DataColumn
        Private columnsubtotal As Global.System.Data.DataColumn
        Private columnimpuestos As Global.System.Data.DataColumn
        Private columntotal As Global.System.Data.DataColumn
        Private columnCfdi_TipoRelacion As Global.System.Data.DataColumn
        Private columnCFDI_Rel As Global.System.Data.DataColumn
        Private columnImporteconLetra As Global.System.Data.DataColumn
        Private columnqr As Global.System.Data.DataColumn
        Private columnlogo As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "RptCFDI_33B"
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

        Public ReadOnly Property versionCFDIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnversionCFDI
            End Get
        End Property

        Public ReadOnly Property uuidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnuuid
            End Get
        End Property

        Public ReadOnly Property fechatimbradoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfechatimbrado
            End Get
        End Property

        Public ReadOnly Property sellocfdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsellocfd
            End Get
        End Property

        Public ReadOnly Property sellosatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsellosat
            End Get
        End Property

        Public ReadOnly Property nocertificadoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnocertificado
            End Get
        End Property

        Public ReadOnly Property nocertificadosatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnocertificadosat
            End Get
        End Property

        Public ReadOnly Property cadenasatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncadenasat
            End Get
        End Property

        Public ReadOnly Property nombreempresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnombreempresa
            End Get
        End Property

        Public ReadOnly Property detalle1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndetalle1
            End Get
        End Property

        Public ReadOnly Property telefonoempresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntelefonoempresa
            End Get
        End Property

        Public ReadOnly Property detalle2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndetalle2
            End Get
        End Property

        Public ReadOnly Property rfcempresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrfcempresa
            End Get
        End Property

        Public ReadOnly Property lugarexpedicionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlugarexpedicion
            End Get
        End Property

        Public ReadOnly Property regimenfiscalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnregimenfiscal
            End Get
        End Property

        Public ReadOnly Property usocfdiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnusocfdi
            End Get
        End Property

        Public ReadOnly Property metodopagoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmetodopago
            End Get
        End Property

        Public ReadOnly Property formapagoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnformapago
            End Get
        End Property

        Public ReadOnly Property noctapagoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnoctapago
            End Get
        End Property

        Public ReadOnly Property monedaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmoneda
            End Get
        End Property

        Public ReadOnly Property tcambioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntcambio
            End Get
        End Property

        Public ReadOnly Property observacionesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobservaciones
            End Get
        End Property

        Public ReadOnly Property tipodoctoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntipodocto
            End Get
        End Property

        Public ReadOnly Property seriefiscalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnseriefiscal
            End Get
        End Property

        Public ReadOnly Property folioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfolio
            End Get
        End Property

        Public ReadOnly Property fechaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfecha
            End Get
        End Property

        Public ReadOnly Property movimientoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmovimiento
            End Get
        End Property

        Public ReadOnly Property id_clienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_cliente
            End Get
        End Property

        Public ReadOnly Property nombreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnombre
            End Get
        End Property

        Public ReadOnly Property regimen_clienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnregimen_cliente
            End Get
        End Property

        Public ReadOnly Property rfcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrfc
            End Get
        End Property

        Public ReadOnly Property direccionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndireccion
            End Get
        End Property

        Public ReadOnly Property entrecallesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnentrecalles
            End Get
        End Property

        Public ReadOnly Property coloniaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncolonia
            End Get
        End Property

        Public ReadOnly Property ciudadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnciudad
            End Get
        End Property

        Public ReadOnly Property edoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnedo
            End Get
        End Property

        Public ReadOnly Property paisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpais
            End Get
        End Property

        Public ReadOnly Property cpColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncp
            End Get
        End Property

        Public ReadOnly Property conceptoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnconcepto
            End Get
        End Property

        Public ReadOnly Property id_vendedorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_vendedor
            End Get
        End Property

        Public ReadOnly Property nombrevendedorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnombrevendedor
            End Get
        End Property

        Public ReadOnly Property emailvendedorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnemailvendedor
            End Get
        End Property

        Public ReadOnly Property c_claveprodservColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnc_claveprodserv
            End Get
        End Property

        Public ReadOnly Property c_claveunidadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnc_claveunidad
            End Get
        End Property

        Public ReadOnly Property articuloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnarticulo
            End Get
        End Property

        Public ReadOnly Property descripcionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescripcion
            End Get
        End Property

        Public ReadOnly Property unidadvtaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnunidadvta
            End Get
        End Property

        Public ReadOnly Property cantidadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncantidad
            End Get
        End Property

        Public ReadOnly Property precioventaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprecioventa
            End Get
        End Property

        Public ReadOnly Property importeartColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnimporteart
            End Get
        End Property

        Public ReadOnly Property ivaartColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnivaart
            End Get
        End Property

        Public ReadOnly Property impuestoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnimpuesto
            End Get
        End Property

        Public ReadOnly Property impuestoartColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnimpuestoart
            End Get
        End Property

        Public ReadOnly Property subtotalartColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsubtotalart
            End Get
        End Property

        Public ReadOnly Property subtotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsubtotal
            End Get
        End Property

        Public ReadOnly Property impuestosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnimpuestos
            End Get
        End Property

        Public ReadOnly Property totalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal
            End Get
        End Property

        Public ReadOnly Property Cfdi_TipoRelacionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCfdi_TipoRelacion
            End Get
        End Property

        Public ReadOnly Property CFDI_RelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCFDI_Rel
            End Get
        End Property

        Public ReadOnly Property ImporteconLetraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImporteconLetra
            End Get
        End Property

        Public ReadOnly Property qrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnqr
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

        Default Public ReadOnly Property Item(ByVal index As Integer) As RptCFDI_33BRow
            Get
                Return CType(Me.Rows(index), RptCFDI_33BRow)
            End Get
        End Property

        Public Overloads Sub AddRptCFDI_33BRow(ByVal row As RptCFDI_33BRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewRptCFDI_33BRow() As RptCFDI_33BRow
            Return CType(Me.NewRow, RptCFDI_33BRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RptCFDI_33BDataTable = CType(MyBase.Clone, RptCFDI_33BDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RptCFDI_33BDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnversionCFDI = MyBase.Columns("versionCFDI")
            Me.columnuuid = MyBase.Columns("uuid")
            Me.columnfechatimbrado = MyBase.Columns("fechatimbrado")
            Me.columnsellocfd = MyBase.Columns("sellocfd")
            Me.columnsellosat = MyBase.Columns("sellosat")
            Me.columnnocertificado = MyBase.Columns("nocertificado")
            Me.columnnocertificadosat = MyBase.Columns("nocertificadosat")
            Me.columncadenasat = MyBase.Columns("cadenasat")
            Me.columnnombreempresa = MyBase.Columns("nombreempresa")
            Me.columndetalle1 = MyBase.Columns("detalle1")
            Me.columntelefonoempresa = MyBase.Columns("telefonoempresa")
            Me.columndetalle2 = MyBase.Columns("detalle2")
            Me.columnrfcempresa = MyBase.Columns("rfcempresa")
            Me.columnlugarexpedicion = MyBase.Columns("lugarexpedicion")
            Me.columnregimenfiscal = MyBase.Columns("regimenfiscal")
            Me.columnusocfdi = MyBase.Columns("usocfdi")
            Me.columnmetodopago = MyBase.Columns("metodopago")
            Me.columnformapago = MyBase.Columns("formapago")
            Me.columnnoctapago = MyBase.Columns("noctapago")
            Me.columnmoneda = MyBase.Columns("moneda")
            Me.columntcambio = MyBase.Columns("tcambio")
            Me.columnobservaciones = MyBase.Columns("observaciones")
            Me.columntipodocto = MyBase.Columns("tipodocto")
            Me.columnseriefiscal = MyBase.Columns("seriefiscal")
            Me.columnfolio = MyBase.Columns("folio")
            Me.columnfecha = MyBase.Columns("fecha")
            Me.columnmovimiento = MyBase.Columns("movimiento")
            Me.columnid_cliente = MyBase.Columns("id_cliente")
            Me.columnnombre = MyBase.Columns("nombre")
            Me.columnregimen_cliente = MyBase.Columns("regimen_cliente")
            Me.columnrfc = MyBase.Columns("rfc")
            Me.columndireccion = MyBase.Columns("direccion")
            Me.columnentrecalles = MyBase.Columns("entrecalles")
            Me.columncolonia = MyBase.Columns("colonia")
            Me.columnciudad = MyBase.Columns("ciudad")
            Me.columnedo = MyBase.Columns("edo")
            Me.columnpais = MyBase.Columns("pais")
            Me.columncp = MyBase.Columns("cp")
            Me.columnconcepto = MyBase.Columns("concepto")
            Me.columnid_vendedor = MyBase.Columns("id_vendedor")
            Me.columnnombrevendedor = MyBase.Columns("nombrevendedor")
            Me.columnemailvendedor = MyBase.Columns("emailvendedor")
            Me.columnc_claveprodserv = MyBase.Columns("c_claveprodserv")
            Me.columnc_claveunidad = MyBase.Columns("c_claveunidad")
            Me.columnarticulo = MyBase.Columns("articulo")
            Me.columndescripcion = MyBase.Columns("descripcion")
            Me.columnunidadvta = MyBase.Columns("unidadvta")
            Me.columncantidad = MyBase.Columns("cantidad")
            Me.columnprecioventa = MyBase.Columns("precioventa")
            Me.columnimporteart = MyBase.Columns("importeart")
            Me.columnivaart = MyBase.Columns("ivaart")
            Me.columnimpuesto = MyBase.Columns("impuesto")
            Me.columnimpuestoart = MyBase.Columns("impuestoart")
            Me.columnsubtotalart = MyBase.Columns("subtotalart")
            Me.columnsubtotal = MyBase.Columns("subtotal")
            Me.columnimpuestos = MyBase.Columns("impuestos")
            Me.columntotal = MyBase.Columns("total")
            Me.columnCfdi_TipoRelacion = MyBase.Columns("Cfdi_TipoRelacion")
            Me.columnCFDI_Rel = MyBase.Columns("CFDI_Rel")
            Me.columnImporteconLetra = MyBase.Columns("ImporteconLetra")
            Me.columnqr = MyBase.Columns("qr")
            Me.columnlogo = MyBase.Columns("logo")
        End Sub

        Private Sub InitClass()
            Me.columnversionCFDI = New Global.System.Data.DataColumn("versionCFDI", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnversionCFDI)
            Me.columnuuid = New Global.System.Data.DataColumn("uuid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnuuid)
            Me.columnfechatimbrado = New Global.System.Data.DataColumn("fechatimbrado", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfechatimbrado)
            Me.columnsellocfd = New Global.System.Data.DataColumn("sellocfd", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsellocfd)
            Me.columnsellosat = New Global.System.Data.DataColumn("sellosat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsellosat)
            Me.columnnocertificado = New Global.System.Data.DataColumn("nocertificado", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnocertificado)
            Me.columnnocertificadosat = New Global.System.Data.DataColumn("nocertificadosat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnocertificadosat)
            Me.columncadenasat = New Global.System.Data.DataColumn("cadenasat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncadenasat)
            Me.columnnombreempresa = New Global.System.Data.DataColumn("nombreempresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnombreempresa)
            Me.columndetalle1 = New Global.System.Data.DataColumn("detalle1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndetalle1)
            Me.columntelefonoempresa = New Global.System.Data.DataColumn("telefonoempresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntelefonoempresa)
            Me.columndetalle2 = New Global.System.Data.DataColumn("detalle2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndetalle2)
            Me.columnrfcempresa = New Global.System.Data.DataColumn("rfcempresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrfcempresa)
            Me.columnlugarexpedicion = New Global.System.Data.DataColumn("lugarexpedicion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlugarexpedicion)
            Me.columnregimenfiscal = New Global.System.Data.DataColumn("regimenfiscal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnregimenfiscal)
            Me.columnusocfdi = New Global.System.Data.DataColumn("usocfdi", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnusocfdi)
            Me.columnmetodopago = New Global.System.Data.DataColumn("metodopago", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmetodopago)
            Me.columnformapago = New Global.System.Data.DataColumn("formapago", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnformapago)
            Me.columnnoctapago = New Global.System.Data.DataColumn("noctapago", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnoctapago)
            Me.columnmoneda = New Global.System.Data.DataColumn("moneda", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmoneda)
            Me.columntcambio = New Global.System.Data.DataColumn("tcambio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntcambio)
            Me.columnobservaciones = New Global.System.Data.DataColumn("observaciones", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobservaciones)
            Me.columntipodocto = New Global.System.Data.DataColumn("tipodocto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntipodocto)
            Me.columnseriefiscal = New Global.System.Data.DataColumn("seriefiscal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnseriefiscal)
            Me.columnfolio = New Global.System.Data.DataColumn("folio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfolio)
            Me.columnfecha = New Global.System.Data.DataColumn("fecha", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfecha)
            Me.columnmovimiento = New Global.System.Data.DataColumn("movimiento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmovimiento)
            Me.columnid_cliente = New Global.System.Data.DataColumn("id_cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_cliente)
            Me.columnnombre = New Global.System.Data.DataColumn("nombre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnombre)
            Me.columnregimen_cliente = New Global.System.Data.DataColumn("regimen_cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnregimen_cliente)
            Me.columnrfc = New Global.System.Data.DataColumn("rfc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrfc)
            Me.columndireccion = New Global.System.Data.DataColumn("direccion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndireccion)
            Me.columnentrecalles = New Global.System.Data.DataColumn("entrecalles", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnentrecalles)
            Me.columncolonia = New Global.System.Data.DataColumn("colonia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncolonia)
            Me.columnciudad = New Global.System.Data.DataColumn("ciudad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnciudad)
            Me.columnedo = New Global.System.Data.DataColumn("edo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnedo)
            Me.columnpais = New Global.System.Data.DataColumn("pais", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpais)
            Me.columncp = New Global.System.Data.DataColumn("cp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncp)
            Me.columnconcepto = New Global.System.Data.DataColumn("concepto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnconcepto)
            Me.columnid_vendedor = New Global.System.Data.DataColumn("id_vendedor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_vendedor)
            Me.columnnombrevendedor = New Global.System.Data.DataColumn("nombrevendedor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnombrevendedor)
            Me.columnemailvendedor = New Global.System.Data.DataColumn("emailvendedor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemailvendedor)
            Me.columnc_claveprodserv = New Global.System.Data.DataColumn("c_claveprodserv", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnc_claveprodserv)
            Me.columnc_claveunidad = New Global.System.Data.DataColumn("c_claveunidad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnc_claveunidad)
            Me.columnarticulo = New Global.System.Data.DataColumn("articulo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnarticulo)
            Me.columndescripcion = New Global.System.Data.DataColumn("descripcion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescripcion)
            Me.columnunidadvta = New Global.System.Data.DataColumn("unidadvta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnunidadvta)
            Me.columncantidad = New Global.System.Data.DataColumn("cantidad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncantidad)
            Me.columnprecioventa = New Global.System.Data.DataColumn("precioventa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprecioventa)
            Me.columnimporteart = New Global.System.Data.DataColumn("importeart", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnimporteart)
            Me.columnivaart = New Global.System.Data.DataColumn("ivaart", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnivaart)
            Me.columnimpuesto = New Global.System.Data.DataColumn("impuesto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnimpuesto)
            Me.columnimpuestoart = New Global.System.Data.DataColumn("impuestoart", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnimpuestoart)
            Me.columnsubtotalart = New Global.System.Data.DataColumn("subtotalart", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsubtotalart)
            Me.columnsubtotal = New Global.System.Data.DataColumn("subtotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsubtotal)
            Me.columnimpuestos = New Global.System.Data.DataColumn("impuestos", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnimpuestos)
            Me.columntotal = New Global.System.Data.DataColumn("total", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal)
            Me.columnCfdi_TipoRelacion = New Global.System.Data.DataColumn("Cfdi_TipoRelacion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCfdi_TipoRelacion)
            Me.columnCFDI_Rel = New Global.System.Data.DataColumn("CFDI_Rel", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCFDI_Rel)
            Me.columnImporteconLetra = New Global.System.Data.DataColumn("ImporteconLetra", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImporteconLetra)
            Me.columnqr = New Global.System.Data.DataColumn("qr", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnqr)
            Me.columnlogo = New Global.System.Data.DataColumn("logo", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlogo)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RptCFDI_33BRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RptCFDI_33BRow)
        End Function

    End Class

    <Global.System.Serializable()>
    Partial Public Class RptCFDI_33CDataTable
        Inherits Global.System.Data.TypedTableBase(Of RptCFDI_33CRow)

        Private columnversionCFDI As Global.System.Data.DataColumn
        Private columnuuid As Global.System.Data.DataColumn
        Private columnfechatimbrado As Global.System.Data.DataColumn
        Private columnsellocfd As Global.System.Data.DataColumn
        Private columnsellosat As Global.System.Data.DataColumn
        Private columnnocertificado As Global.System.Data.DataColumn
        Private columnnocertificadosat As Global.System.Data.DataColumn
        Private columncadenasat As Global.System.Data.DataColumn
        Private columnnombreempresa As Global.System.Data.DataColumn
        Private columndetalle1 As Global.System.Data.DataColumn
        Private columntelefonoempresa As Global.System.Data.DataColumn
        Private columndetalle2 As Global.System.Data.DataColumn
        Private columnrfcempresa As Global.System.Data.DataColumn
        Private columnlugarexpedicion As Global.System.Data.DataColumn
        Private columnregimenfiscal As Global.System.Data.DataColumn
        Private columnusocfdi As Global.System.Data.DataColumn
        Private columnmetodopago As Global.System.Data.DataColumn
        Private columnformapago As Global.System.Data.DataColumn
        Private columnnoctapago As Global.System.Data.DataColumn
        Private columnmoneda As Global.System.Data.DataColumn
        Private columntcambio As Global.System.Data.DataColumn
        Private columnobservaciones As Global.System.Data.DataColumn
        Private columntipodocto As Global.System.Data.DataColumn
        Private columnseriefiscal As Global.System.Data.DataColumn
        Private columnfolio As Global.System.Data.DataColumn
        Private columnfecha As Global.System.Data.DataColumn
        Private columnmovimiento As Global.System.Data.DataColumn
        Private columnid_cliente As Global.System.Data.DataColumn
        Private columnnombre As Global.System.Data.DataColumn
        Private columnregimen_cliente As Global.System.Data.DataColumn
        Private columnrfc As Global.System.Data.DataColumn
        Private columndireccion As Global.System.Data.DataColumn
        Private columnentrecalles As Global.System.Data.DataColumn
        Private columncolonia As Global.System.Data.DataColumn
        Private columnciudad As Global.System.Data.DataColumn
        Private columnedo As Global.System.Data.DataColumn
        Private columnpais As Global.System.Data.DataColumn
        Private columncp As Global.System.Data.DataColumn
        Private columnbancoEmisor As Global.System.Data.DataColumn
        Private columnrfcbancoE As Global.System.Data.DataColumn
        Private columnCtaEmisor As Global.System.Data.DataColumn
        Private columnbancoReceptor As Global.System.Data.DataColumn
        Private columnrfcbancoR As Global.System.Data.DataColumn
        Private columnCtaReceptor As Global.System.Data.DataColumn
        Private columnOperacionBanco As Global.System.Data.DataColumn
        Private columnc_claveprodserv As Global.System.Data.DataColumn
        Private columnc_claveunidad As Global.System.Data.DataColumn
        Private columndescripcion As Global.System.Data.DataColumn
        Private columncantidad As Global.System.Data.DataColumn
        Private columnprecioventa As Global.System.Data.DataColumn
        Private columnimporteart As Global.System.Data.DataColumn
        Private columntotal As Global.System.Data.DataColumn
        Private columnuuid_Fact As Global.System.Data.DataColumn
        Private columnseriefolio_Fact As Global.System.Data.DataColumn
        Private columnc_MetodoPago_Fact As Global.System.Data.DataColumn
        Private columnnumParcialidad As Global.System.Data.DataColumn
        Private columntotal_Fact As Global.System.Data.DataColumn
        Private columnsaldoAnt_Fact As Global.System.Data.DataColumn
        Private columnsaldoAct_Fact As Global.System.Data.DataColumn
        Private columnMontoPago_Fact As Global.System.Data.DataColumn
        Private columnCfdi_TipoRelacion As Global.System.Data.DataColumn
        Private columnCFDI_Rel As Global.System.Data.DataColumn
        Private columnImporteconLetra As Global.System.Data.DataColumn
        Private columnqr As Global.System.Data.DataColumn
        Private columnlogo As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "RptCFDI_33C"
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

        Public ReadOnly Property versionCFDIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnversionCFDI
            End Get
        End Property

        Public ReadOnly Property uuidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnuuid
            End Get
        End Property

        Public ReadOnly Property fechatimbradoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfechatimbrado
            End Get
        End Property

        Public ReadOnly Property sellocfdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsellocfd
            End Get
        End Property

        Public ReadOnly Property sellosatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsellosat
            End Get
        End Property

        Public ReadOnly Property nocertificadoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnocertificado
            End Get
        End Property

        Public ReadOnly Property nocertificadosatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnocertificadosat
            End Get
        End Property

        Public ReadOnly Property cadenasatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncadenasat
            End Get
        End Property

        Public ReadOnly Property nombreempresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnombreempresa
            End Get
        End Property

        Public ReadOnly Property detalle1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndetalle1
            End Get
        End Property

        Public ReadOnly Property telefonoempresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntelefonoempresa
            End Get
        End Property

        Public ReadOnly Property detalle2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndetalle2
            End Get
        End Property

        Public ReadOnly Property rfcempresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrfcempresa
            End Get
        End Property

        Public ReadOnly Property lugarexpedicionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlugarexpedicion
            End Get
        End Property

        Public ReadOnly Property regimenfiscalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnregimenfiscal
            End Get
        End Property

        Public ReadOnly Property usocfdiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnusocfdi
            End Get
        End Property

        Public ReadOnly Property metodopagoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmetodopago
            End Get
        End Property

        Public ReadOnly Property formapagoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnformapago
            End Get
        End Property

        Public ReadOnly Property noctapagoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnoctapago
            End Get
        End Property

        Public ReadOnly Property monedaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmoneda
            End Get
        End Property

        Public ReadOnly Property tcambioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntcambio
            End Get
        End Property

        Public ReadOnly Property observacionesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobservaciones
            End Get
        End Property

        Public ReadOnly Property tipodoctoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntipodocto
            End Get
        End Property

        Public ReadOnly Property seriefiscalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnseriefiscal
            End Get
        End Property

        Public ReadOnly Property folioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfolio
            End Get
        End Property

        Public ReadOnly Property fechaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfecha
            End Get
        End Property

        Public ReadOnly Property movimientoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmovimiento
            End Get
        End Property

        Public ReadOnly Property id_clienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_cliente
            End Get
        End Property

        Public ReadOnly Property nombreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnombre
            End Get
        End Property

        Public ReadOnly Property regimen_clienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnregimen_cliente
            End Get
        End Property

        Public ReadOnly Property rfcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrfc
            End Get
        End Property

        Public ReadOnly Property direccionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndireccion
            End Get
        End Property

        Public ReadOnly Property entrecallesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnentrecalles
            End Get
        End Property

        Public ReadOnly Property coloniaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncolonia
            End Get
        End Property

        Public ReadOnly Property ciudadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnciudad
            End Get
        End Property

        Public ReadOnly Property edoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnedo
            End Get
        End Property

        Public ReadOnly Property paisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpais
            End Get
        End Property

        Public ReadOnly Property cpColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncp
            End Get
        End Property

        Public ReadOnly Property bancoEmisorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbancoEmisor
            End Get
        End Property

        Public ReadOnly Property rfcbancoEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrfcbancoE
            End Get
        End Property

        Public ReadOnly Property CtaEmisorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCtaEmisor
            End Get
        End Property

        Public ReadOnly Property bancoReceptorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbancoReceptor
            End Get
        End Property

        Public ReadOnly Property rfcbancoRColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrfcbancoR
            End Get
        End Property

        Public ReadOnly Property CtaReceptorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCtaReceptor
            End Get
        End Property

        Public ReadOnly Property OperacionBancoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOperacionBanco
            End Get
        End Property

        Public ReadOnly Property c_claveprodservColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnc_claveprodserv
            End Get
        End Property

        Public ReadOnly Property c_claveunidadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnc_claveunidad
            End Get
        End Property

        Public ReadOnly Property descripcionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescripcion
            End Get
        End Property

        Public ReadOnly Property cantidadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncantidad
            End Get
        End Property

        Public ReadOnly Property precioventaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprecioventa
            End Get
        End Property

        Public ReadOnly Property importeartColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnimporteart
            End Get
        End Property

        Public ReadOnly Property totalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal
            End Get
        End Property

        Public ReadOnly Property uuid_FactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnuuid_Fact
            End Get
        End Property

        Public ReadOnly Property seriefolio_FactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnseriefolio_Fact
            End Get
        End Property

        Public ReadOnly Property c_MetodoPago_FactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnc_MetodoPago_Fact
            End Get
        End Property

        Public ReadOnly Property numParcialidadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnumParcialidad
            End Get
        End Property

        Public ReadOnly Property total_FactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal_Fact
            End Get
        End Property

        Public ReadOnly Property saldoAnt_FactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsaldoAnt_Fact
            End Get
        End Property

        Public ReadOnly Property saldoAct_FactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsaldoAct_Fact
            End Get
        End Property

        Public ReadOnly Property MontoPago_FactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMontoPago_Fact
            End Get
        End Property

        Public ReadOnly Property Cfdi_TipoRelacionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCfdi_TipoRelacion
            End Get
        End Property

        Public ReadOnly Property CFDI_RelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCFDI_Rel
            End Get
        End Property

        Public ReadOnly Property ImporteconLetraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImporteconLetra
            End Get
        End Property

        Public ReadOnly Property qrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnqr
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

        Default Public ReadOnly Property Item(ByVal index As Integer) As RptCFDI_33CRow
            Get
                Return CType(Me.Rows(index), RptCFDI_33CRow)
            End Get
        End Property

        Public Overloads Sub AddRptCFDI_33CRow(ByVal row As RptCFDI_33CRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewRptCFDI_33CRow() As RptCFDI_33CRow
            Return CType(Me.NewRow, RptCFDI_33CRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RptCFDI_33CDataTable = CType(MyBase.Clone, RptCFDI_33CDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RptCFDI_33CDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnversionCFDI = MyBase.Columns("versionCFDI")
            Me.columnuuid = MyBase.Columns("uuid")
            Me.columnfechatimbrado = MyBase.Columns("fechatimbrado")
            Me.columnsellocfd = MyBase.Columns("sellocfd")
            Me.columnsellosat = MyBase.Columns("sellosat")
            Me.columnnocertificado = MyBase.Columns("nocertificado")
            Me.columnnocertificadosat = MyBase.Columns("nocertificadosat")
            Me.columncadenasat = MyBase.Columns("cadenasat")
            Me.columnnombreempresa = MyBase.Columns("nombreempresa")
            Me.columndetalle1 = MyBase.Columns("detalle1")
            Me.columntelefonoempresa = MyBase.Columns("telefonoempresa")
            Me.columndetalle2 = MyBase.Columns("detalle2")
            Me.columnrfcempresa = MyBase.Columns("rfcempresa")
            Me.columnlugarexpedicion = MyBase.Columns("lugarexpedicion")
            Me.columnregimenfiscal = MyBase.Columns("regimenfiscal")
            Me.columnusocfdi = MyBase.Columns("usocfdi")
            Me.columnmetodopago = MyBase.Columns("metodopago")
            Me.columnformapago = MyBase.Columns("formapago")
            Me.columnnoctapago = MyBase.Columns("noctapago")
            Me.columnmoneda = MyBase.Columns("moneda")
            Me.columntcambio = MyBase.Columns("tcambio")
            Me.columnobservaciones = MyBase.Columns("observaciones")
            Me.columntipodocto = MyBase.Columns("tipodocto")
            Me.columnseriefiscal = MyBase.Columns("seriefiscal")
            Me.columnfolio = MyBase.Columns("folio")
            Me.columnfecha = MyBase.Columns("fecha")
            Me.columnmovimiento = MyBase.Columns("movimiento")
            Me.columnid_cliente = MyBase.Columns("id_cliente")
            Me.columnnombre = MyBase.Columns("nombre")
            Me.columnregimen_cliente = MyBase.Columns("regimen_cliente")
            Me.columnrfc = MyBase.Columns("rfc")
            Me.columndireccion = MyBase.Columns("direccion")
            Me.columnentrecalles = MyBase.Columns("entrecalles")
            Me.columncolonia = MyBase.Columns("colonia")
            Me.columnciudad = MyBase.Columns("ciudad")
            Me.columnedo = MyBase.Columns("edo")
            Me.columnpais = MyBase.Columns("pais")
            Me.columncp = MyBase.Columns("cp")
            Me.columnbancoEmisor = MyBase.Columns("bancoEmisor")
            Me.columnrfcbancoE = MyBase.Columns("rfcbancoE")
            Me.columnCtaEmisor = MyBase.Columns("CtaEmisor")
            Me.columnbancoReceptor = MyBase.Columns("bancoReceptor")
            Me.columnrfcbancoR = MyBase.Columns("rfcbancoR")
            Me.columnCtaReceptor = MyBase.Columns("CtaReceptor")
            Me.columnOperacionBanco = MyBase.Columns("OperacionBanco")
            Me.columnc_claveprodserv = MyBase.Columns("c_claveprodserv")
            Me.columnc_claveunidad = MyBase.Columns("c_claveunidad")
            Me.columndescripcion = MyBase.Columns("descripcion")
            Me.columncantidad = MyBase.Columns("cantidad")
            Me.columnprecioventa = MyBase.Columns("precioventa")
            Me.columnimporteart = MyBase.Columns("importeart")
            Me.columntotal = MyBase.Columns("total")
            Me.columnuuid_Fact = MyBase.Columns("uuid_Fact")
            Me.columnseriefolio_Fact = MyBase.Columns("seriefolio_Fact")
            Me.columnc_MetodoPago_Fact = MyBase.Columns("c_MetodoPago_Fact")
            Me.columnnumParcialidad = MyBase.Columns("numParcialidad")
            Me.columntotal_Fact = MyBase.Columns("total_Fact")
            Me.columnsaldoAnt_Fact = MyBase.Columns("saldoAnt_Fact")
            Me.columnsaldoAct_Fact = MyBase.Columns("saldoAct_Fact")
            Me.columnMontoPago_Fact = MyBase.Columns("MontoPago_Fact")
            Me.columnCfdi_TipoRelacion = MyBase.Columns("Cfdi_TipoRelacion")
            Me.columnCFDI_Rel = MyBase.Columns("CFDI_Rel")
            Me.columnImporteconLetra = MyBase.Columns("ImporteconLetra")
            Me.columnqr = MyBase.Columns("qr")
            Me.columnlogo = MyBase.Columns("logo")
        End Sub

        Private Sub InitClass()
            Me.columnversionCFDI = New Global.System.Data.DataColumn("versionCFDI", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnversionCFDI)
            Me.columnuuid = New Global.System.Data.DataColumn("uuid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnuuid)
            Me.columnfechatimbrado = New Global.System.Data.DataColumn("fechatimbrado", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfechatimbrado)
            Me.columnsellocfd = New Global.System.Data.DataColumn("sellocfd", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsellocfd)
            Me.columnsellosat = New Global.System.Data.DataColumn("sellosat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsellosat)
            Me.columnnocertificado = New Global.System.Data.DataColumn("nocertificado", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnocertificado)
            Me.columnnocertificadosat = New Global.System.Data.DataColumn("nocertificadosat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnocertificadosat)
            Me.columncadenasat = New Global.System.Data.DataColumn("cadenasat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncadenasat)
            Me.columnnombreempresa = New Global.System.Data.DataColumn("nombreempresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnombreempresa)
            Me.columndetalle1 = New Global.System.Data.DataColumn("detalle1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndetalle1)
            Me.columntelefonoempresa = New Global.System.Data.DataColumn("telefonoempresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntelefonoempresa)
            Me.columndetalle2 = New Global.System.Data.DataColumn("detalle2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndetalle2)
            Me.columnrfcempresa = New Global.System.Data.DataColumn("rfcempresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrfcempresa)
            Me.columnlugarexpedicion = New Global.System.Data.DataColumn("lugarexpedicion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlugarexpedicion)
            Me.columnregimenfiscal = New Global.System.Data.DataColumn("regimenfiscal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnregimenfiscal)
            Me.columnusocfdi = New Global.System.Data.DataColumn("usocfdi", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnusocfdi)
            Me.columnmetodopago = New Global.System.Data.DataColumn("metodopago", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmetodopago)
            Me.columnformapago = New Global.System.Data.DataColumn("formapago", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnformapago)
            Me.columnnoctapago = New Global.System.Data.DataColumn("noctapago", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnoctapago)
            Me.columnmoneda = New Global.System.Data.DataColumn("moneda", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmoneda)
            Me.columntcambio = New Global.System.Data.DataColumn("tcambio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntcambio)
            Me.columnobservaciones = New Global.System.Data.DataColumn("observaciones", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobservaciones)
            Me.columntipodocto = New Global.System.Data.DataColumn("tipodocto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntipodocto)
            Me.columnseriefiscal = New Global.System.Data.DataColumn("seriefiscal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnseriefiscal)
            Me.columnfolio = New Global.System.Data.DataColumn("folio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfolio)
            Me.columnfecha = New Global.System.Data.DataColumn("fecha", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfecha)
            Me.columnmovimiento = New Global.System.Data.DataColumn("movimiento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmovimiento)
            Me.columnid_cliente = New Global.System.Data.DataColumn("id_cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_cliente)
            Me.columnnombre = New Global.System.Data.DataColumn("nombre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnombre)
            Me.columnregimen_cliente = New Global.System.Data.DataColumn("regimen_cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnregimen_cliente)
            Me.columnrfc = New Global.System.Data.DataColumn("rfc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrfc)
            Me.columndireccion = New Global.System.Data.DataColumn("direccion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndireccion)
            Me.columnentrecalles = New Global.System.Data.DataColumn("entrecalles", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnentrecalles)
            Me.columncolonia = New Global.System.Data.DataColumn("colonia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncolonia)
            Me.columnciudad = New Global.System.Data.DataColumn("ciudad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnciudad)
            Me.columnedo = New Global.System.Data.DataColumn("edo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnedo)
            Me.columnpais = New Global.System.Data.DataColumn("pais", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpais)
            Me.columncp = New Global.System.Data.DataColumn("cp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncp)
            Me.columnbancoEmisor = New Global.System.Data.DataColumn("bancoEmisor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbancoEmisor)
            Me.columnrfcbancoE = New Global.System.Data.DataColumn("rfcbancoE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrfcbancoE)
            Me.columnCtaEmisor = New Global.System.Data.DataColumn("CtaEmisor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCtaEmisor)
            Me.columnbancoReceptor = New Global.System.Data.DataColumn("bancoReceptor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbancoReceptor)
            Me.columnrfcbancoR = New Global.System.Data.DataColumn("rfcbancoR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrfcbancoR)
            Me.columnCtaReceptor = New Global.System.Data.DataColumn("CtaReceptor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCtaReceptor)
            Me.columnOperacionBanco = New Global.System.Data.DataColumn("OperacionBanco", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOperacionBanco)
            Me.columnc_claveprodserv = New Global.System.Data.DataColumn("c_claveprodserv", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnc_claveprodserv)
            Me.columnc_claveunidad = New Global.System.Data.DataColumn("c_claveunidad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnc_claveunidad)
            Me.columndescripcion = New Global.System.Data.DataColumn("descripcion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescripcion)
            Me.columncantidad = New Global.System.Data.DataColumn("cantidad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncantidad)
            Me.columnprecioventa = New Global.System.Data.DataColumn("precioventa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprecioventa)
            Me.columnimporteart = New Global.System.Data.DataColumn("importeart", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnimporteart)
            Me.columntotal = New Global.System.Data.DataColumn("total", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal)
            Me.columnuuid_Fact = New Global.System.Data.DataColumn("uuid_Fact", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnuuid_Fact)
            Me.columnseriefolio_Fact = New Global.System.Data.DataColumn("seriefolio_Fact", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnseriefolio_Fact)
            Me.columnc_MetodoPago_Fact = New Global.System.Data.DataColumn("c_MetodoPago_Fact", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnc_MetodoPago_Fact)
            Me.columnnumParcialidad = New Global.System.Data.DataColumn("numParcialidad", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnumParcialidad)
            Me.columntotal_Fact = New Global.System.Data.DataColumn("total_Fact", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_Fact)
            Me.columnsaldoAnt_Fact = New Global.System.Data.DataColumn("saldoAnt_Fact", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsaldoAnt_Fact)
            Me.columnsaldoAct_Fact = New Global.System.Data.DataColumn("saldoAct_Fact", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsaldoAct_Fact)
            Me.columnMontoPago_Fact = New Global.System.Data.DataColumn("MontoPago_Fact", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMontoPago_Fact)
            Me.columnCfdi_TipoRelacion = New Global.System.Data.DataColumn("Cfdi_TipoRelacion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCfdi_TipoRelacion)
            Me.columnCFDI_Rel = New Global.System.Data.DataColumn("CFDI_Rel", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCFDI_Rel)
            Me.columnImporteconLetra = New Global.System.Data.DataColumn("ImporteconLetra", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImporteconLetra)
            Me.columnqr = New Global.System.Data.DataColumn("qr", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnqr)
            Me.columnlogo = New Global.System.Data.DataColumn("logo", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlogo)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RptCFDI_33CRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RptCFDI_33CRow)
        End Function

    End Class

    <Global.System.Serializable()>
    Partial Public Class RptCFDI_InfoBancariaDataTable
        Inherits Global.System.Data.TypedTableBase(Of RptCFDI_InfoBancariaRow)

        Private columnBanco As Global.System.Data.DataColumn
        Private columnCuenta As Global.System.Data.DataColumn
        Private columnClabe As Global.System.Data.DataColumn
        Private columnMovimiento As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "RptCFDI_InfoBancaria"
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

        Public ReadOnly Property BancoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBanco
            End Get
        End Property

        Public ReadOnly Property CuentaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCuenta
            End Get
        End Property

        Public ReadOnly Property ClabeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClabe
            End Get
        End Property

        Public ReadOnly Property MovimientoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMovimiento
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As RptCFDI_InfoBancariaRow
            Get
                Return CType(Me.Rows(index), RptCFDI_InfoBancariaRow)
            End Get
        End Property

        Public Overloads Sub AddRptCFDI_InfoBancariaRow(ByVal row As RptCFDI_InfoBancariaRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewRptCFDI_InfoBancariaRow() As RptCFDI_InfoBancariaRow
            Return CType(Me.NewRow, RptCFDI_InfoBancariaRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RptCFDI_InfoBancariaDataTable = CType(MyBase.Clone, RptCFDI_InfoBancariaDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RptCFDI_InfoBancariaDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnBanco = MyBase.Columns("Banco")
            Me.columnCuenta = MyBase.Columns("Cuenta")
            Me.columnClabe = MyBase.Columns("Clabe")
            Me.columnMovimiento = MyBase.Columns("Movimiento")
        End Sub

        Private Sub InitClass()
            Me.columnBanco = New Global.System.Data.DataColumn("Banco", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBanco)
            Me.columnCuenta = New Global.System.Data.DataColumn("Cuenta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCuenta)
            Me.columnClabe = New Global.System.Data.DataColumn("Clabe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClabe)
            Me.columnMovimiento = New Global.System.Data.DataColumn("Movimiento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMovimiento)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RptCFDI_InfoBancariaRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RptCFDI_InfoBancariaRow)
        End Function

    End Class

    <Global.System.Serializable()>
    Partial Public Class RptCfdi_FacturasDataTable
        Inherits Global.System.Data.TypedTableBase(Of RptCfdi_FacturasRow)

        Public Sub New()
            MyBase.New
            Me.TableName = "RptCfdi_Facturas"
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

        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As RptCfdi_FacturasRow
            Get
                Return CType(Me.Rows(index), RptCfdi_FacturasRow)
            End Get
        End Property

        Public Overloads Sub AddRptCfdi_FacturasRow(ByVal row As RptCfdi_FacturasRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewRptCfdi_FacturasRow() As RptCfdi_FacturasRow
            Return CType(Me.NewRow, RptCfdi_FacturasRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RptCfdi_FacturasDataTable = CType(MyBase.Clone, RptCfdi_FacturasDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RptCfdi_FacturasDataTable()
        End Function

        Friend Sub InitVars()
        End Sub

        Private Sub InitClass()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RptCfdi_FacturasRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RptCfdi_FacturasRow)
        End Function

    End Class

    <Global.System.Serializable()>
    Partial Public Class RptEntregaArtPromoDataTable
        Inherits Global.System.Data.TypedTableBase(Of RptEntregaArtPromoRow)

        Private columnnombreempresa As Global.System.Data.DataColumn
        Private columndetalle1 As Global.System.Data.DataColumn
        Private columntelefonoempresa As Global.System.Data.DataColumn
        Private columndetalle2 As Global.System.Data.DataColumn
        Private columnrfcempresa As Global.System.Data.DataColumn
        Private columnuuid As Global.System.Data.DataColumn
        Private columnserie As Global.System.Data.DataColumn
        Private columnfolio As Global.System.Data.DataColumn
        Private columnfecha As Global.System.Data.DataColumn
        Private columnmovimiento As Global.System.Data.DataColumn
        Private columnid_cliente As Global.System.Data.DataColumn
        Private columnnombre As Global.System.Data.DataColumn
        Private columnrfc As Global.System.Data.DataColumn
        Private columnVendedor As Global.System.Data.DataColumn
        Private columnidPromo As Global.System.Data.DataColumn
        Private columnclavePromo As Global.System.Data.DataColumn
        Private columnopcionPromo As Global.System.Data.DataColumn
        Private columnvigencia As Global.System.Data.DataColumn
        Private columnarticulo As Global.System.Data.DataColumn
        Private columndescripcion As Global.System.Data.DataColumn
        Private columnunidadvta As Global.System.Data.DataColumn
        Private columncantidad As Global.System.Data.DataColumn
        Private columnlogo As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "RptEntregaArtPromo"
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

        Public ReadOnly Property nombreempresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnombreempresa
            End Get
        End Property

        Public ReadOnly Property detalle1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndetalle1
            End Get
        End Property

        Public ReadOnly Property telefonoempresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntelefonoempresa
            End Get
        End Property

        Public ReadOnly Property detalle2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndetalle2
            End Get
        End Property

        Public ReadOnly Property rfcempresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrfcempresa
            End Get
        End Property

        Public ReadOnly Property uuidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnuuid
            End Get
        End Property

        Public ReadOnly Property serieColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnserie
            End Get
        End Property

        Public ReadOnly Property folioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfolio
            End Get
        End Property

        Public ReadOnly Property fechaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfecha
            End Get
        End Property

        Public ReadOnly Property movimientoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmovimiento
            End Get
        End Property

        Public ReadOnly Property id_clienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_cliente
            End Get
        End Property

        Public ReadOnly Property nombreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnombre
            End Get
        End Property

        Public ReadOnly Property rfcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrfc
            End Get
        End Property

        Public ReadOnly Property VendedorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVendedor
            End Get
        End Property

        Public ReadOnly Property idPromoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidPromo
            End Get
        End Property

        Public ReadOnly Property clavePromoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnclavePromo
            End Get
        End Property

        Public ReadOnly Property opcionPromoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnopcionPromo
            End Get
        End Property

        Public ReadOnly Property vigenciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvigencia
            End Get
        End Property

        Public ReadOnly Property articuloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnarticulo
            End Get
        End Property

        Public ReadOnly Property descripcionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescripcion
            End Get
        End Property

        Public ReadOnly Property unidadvtaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnunidadvta
            End Get
        End Property

        Public ReadOnly Property cantidadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncantidad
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

        Default Public ReadOnly Property Item(ByVal index As Integer) As RptEntregaArtPromoRow
            Get
                Return CType(Me.Rows(index), RptEntregaArtPromoRow)
            End Get
        End Property

        Public Overloads Sub AddRptEntregaArtPromoRow(ByVal row As RptEntregaArtPromoRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewRptEntregaArtPromoRow() As RptEntregaArtPromoRow
            Return CType(Me.NewRow, RptEntregaArtPromoRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RptEntregaArtPromoDataTable = CType(MyBase.Clone, RptEntregaArtPromoDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RptEntregaArtPromoDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnnombreempresa = MyBase.Columns("nombreempresa")
            Me.columndetalle1 = MyBase.Columns("detalle1")
            Me.columntelefonoempresa = MyBase.Columns("telefonoempresa")
            Me.columndetalle2 = MyBase.Columns("detalle2")
            Me.columnrfcempresa = MyBase.Columns("rfcempresa")
            Me.columnuuid = MyBase.Columns("uuid")
            Me.columnserie = MyBase.Columns("serie")
            Me.columnfolio = MyBase.Columns("folio")
            Me.columnfecha = MyBase.Columns("fecha")
            Me.columnmovimiento = MyBase.Columns("movimiento")
            Me.columnid_cliente = MyBase.Columns("id_cliente")
            Me.columnnombre = MyBase.Columns("nombre")
            Me.columnrfc = MyBase.Columns("rfc")
            Me.columnVendedor = MyBase.Columns("Vendedor")
            Me.columnidPromo = MyBase.Columns("idPromo")
            Me.columnclavePromo = MyBase.Columns("clavePromo")
            Me.columnopcionPromo = MyBase.Columns("opcionPromo")
            Me.columnvigencia = MyBase.Columns("vigencia")
            Me.columnarticulo = MyBase.Columns("articulo")
            Me.columndescripcion = MyBase.Columns("descripcion")
            Me.columnunidadvta = MyBase.Columns("unidadvta")
            Me.columncantidad = MyBase.Columns("cantidad")
            Me.columnlogo = MyBase.Columns("logo")
        End Sub

        Private Sub InitClass()
            Me.columnnombreempresa = New Global.System.Data.DataColumn("nombreempresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnombreempresa)
            Me.columndetalle1 = New Global.System.Data.DataColumn("detalle1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndetalle1)
            Me.columntelefonoempresa = New Global.System.Data.DataColumn("telefonoempresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntelefonoempresa)
            Me.columndetalle2 = New Global.System.Data.DataColumn("detalle2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndetalle2)
            Me.columnrfcempresa = New Global.System.Data.DataColumn("rfcempresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrfcempresa)
            Me.columnuuid = New Global.System.Data.DataColumn("uuid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnuuid)
            Me.columnserie = New Global.System.Data.DataColumn("serie", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnserie)
            Me.columnfolio = New Global.System.Data.DataColumn("folio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfolio)
            Me.columnfecha = New Global.System.Data.DataColumn("fecha", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfecha)
            Me.columnmovimiento = New Global.System.Data.DataColumn("movimiento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmovimiento)
            Me.columnid_cliente = New Global.System.Data.DataColumn("id_cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_cliente)
            Me.columnnombre = New Global.System.Data.DataColumn("nombre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnombre)
            Me.columnrfc = New Global.System.Data.DataColumn("rfc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrfc)
            Me.columnVendedor = New Global.System.Data.DataColumn("Vendedor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVendedor)
            Me.columnidPromo = New Global.System.Data.DataColumn("idPromo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidPromo)
            Me.columnclavePromo = New Global.System.Data.DataColumn("clavePromo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclavePromo)
            Me.columnopcionPromo = New Global.System.Data.DataColumn("opcionPromo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnopcionPromo)
            Me.columnvigencia = New Global.System.Data.DataColumn("vigencia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvigencia)
            Me.columnarticulo = New Global.System.Data.DataColumn("articulo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnarticulo)
            Me.columndescripcion = New Global.System.Data.DataColumn("descripcion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescripcion)
            Me.columnunidadvta = New Global.System.Data.DataColumn("unidadvta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnunidadvta)
            Me.columncantidad = New Global.System.Data.DataColumn("cantidad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncantidad)
            Me.columnlogo = New Global.System.Data.DataColumn("logo", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlogo)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RptEntregaArtPromoRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RptEntregaArtPromoRow)
        End Function

    End Class

    <Global.System.Serializable()>
    Partial Public Class rptPolizasDataTable
        Inherits Global.System.Data.TypedTableBase(Of rptPolizasRow)

        Private columnEmpresa As Global.System.Data.DataColumn
        Private columnSucursal As Global.System.Data.DataColumn
        Private columnFecha As Global.System.Data.DataColumn
        Private columnPoliza As Global.System.Data.DataColumn
        Private columnSerie As Global.System.Data.DataColumn
        Private columnNumero As Global.System.Data.DataColumn
        Private columnUsuario As Global.System.Data.DataColumn
        Private columnConceptoPoliza As Global.System.Data.DataColumn
        Private columnReferencia As Global.System.Data.DataColumn
        Private columnRenglon As Global.System.Data.DataColumn
        Private columnid_cuentaCtb As Global.System.Data.DataColumn
        Private columnNombre As Global.System.Data.DataColumn
        Private columnConceptoDet As Global.System.Data.DataColumn
        Private columnDebe As Global.System.Data.DataColumn
        Private columnHaber As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "rptPolizas"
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

        Public ReadOnly Property EmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmpresa
            End Get
        End Property

        Public ReadOnly Property SucursalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSucursal
            End Get
        End Property

        Public ReadOnly Property FechaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFecha
            End Get
        End Property

        Public ReadOnly Property PolizaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPoliza
            End Get
        End Property

        Public ReadOnly Property SerieColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSerie
            End Get
        End Property

        Public ReadOnly Property NumeroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumero
            End Get
        End Property

        Public ReadOnly Property UsuarioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUsuario
            End Get
        End Property

        Public ReadOnly Property ConceptoPolizaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConceptoPoliza
            End Get
        End Property

        Public ReadOnly Property ReferenciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferencia
            End Get
        End Property

        Public ReadOnly Property RenglonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRenglon
            End Get
        End Property

        Public ReadOnly Property id_cuentaCtbColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_cuentaCtb
            End Get
        End Property

        Public ReadOnly Property NombreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNombre
            End Get
        End Property

        Public ReadOnly Property ConceptoDetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConceptoDet
            End Get
        End Property

        Public ReadOnly Property DebeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDebe
            End Get
        End Property

        Public ReadOnly Property HaberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHaber
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As rptPolizasRow
            Get
                Return CType(Me.Rows(index), rptPolizasRow)
            End Get
        End Property

        Public Overloads Sub AddrptPolizasRow(ByVal row As rptPolizasRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewrptPolizasRow() As rptPolizasRow
            Return CType(Me.NewRow, rptPolizasRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As rptPolizasDataTable = CType(MyBase.Clone, rptPolizasDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New rptPolizasDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnEmpresa = MyBase.Columns("Empresa")
            Me.columnSucursal = MyBase.Columns("Sucursal")
            Me.columnFecha = MyBase.Columns("Fecha")
            Me.columnPoliza = MyBase.Columns("Poliza")
            Me.columnSerie = MyBase.Columns("Serie")
            Me.columnNumero = MyBase.Columns("Numero")
            Me.columnUsuario = MyBase.Columns("Usuario")
            Me.columnConceptoPoliza = MyBase.Columns("ConceptoPoliza")
            Me.columnReferencia = MyBase.Columns("Referencia")
            Me.columnRenglon = MyBase.Columns("Renglon")
            Me.columnid_cuentaCtb = MyBase.Columns("id_cuentaCtb")
            Me.columnNombre = MyBase.Columns("Nombre")
            Me.columnConceptoDet = MyBase.Columns("ConceptoDet")
            Me.columnDebe = MyBase.Columns("Debe")
            Me.columnHaber = MyBase.Columns("Haber")
        End Sub

        Private Sub InitClass()
            Me.columnEmpresa = New Global.System.Data.DataColumn("Empresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmpresa)
            Me.columnSucursal = New Global.System.Data.DataColumn("Sucursal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSucursal)
            Me.columnFecha = New Global.System.Data.DataColumn("Fecha", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFecha)
            Me.columnPoliza = New Global.System.Data.DataColumn("Poliza", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPoliza)
            Me.columnSerie = New Global.System.Data.DataColumn("Serie", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSerie)
            Me.columnNumero = New Global.System.Data.DataColumn("Numero", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumero)
            Me.columnUsuario = New Global.System.Data.DataColumn("Usuario", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUsuario)
            Me.columnConceptoPoliza = New Global.System.Data.DataColumn("ConceptoPoliza", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConceptoPoliza)
            Me.columnReferencia = New Global.System.Data.DataColumn("Referencia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReferencia)
            Me.columnRenglon = New Global.System.Data.DataColumn("Renglon", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRenglon)
            Me.columnid_cuentaCtb = New Global.System.Data.DataColumn("id_cuentaCtb", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_cuentaCtb)
            Me.columnNombre = New Global.System.Data.DataColumn("Nombre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNombre)
            Me.columnConceptoDet = New Global.System.Data.DataColumn("ConceptoDet", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConceptoDet)
            Me.columnDebe = New Global.System.Data.DataColumn("Debe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDebe)
            Me.columnHaber = New Global.System.Data.DataColumn("Haber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHaber)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New rptPolizasRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(rptPolizasRow)
        End Function

    End Class

    <Global.System.Serializable()>
    Partial Public Class RptEdoCuentaClienteDataTable
        Inherits Global.System.Data.TypedTableBase(Of RptEdoCuentaClienteRow)

        Private columnFecha As Global.System.Data.DataColumn
        Private columnCve_Documento As Global.System.Data.DataColumn
        Private columnReferencia As Global.System.Data.DataColumn
        Private columnConcepto As Global.System.Data.DataColumn
        Private columnCargo As Global.System.Data.DataColumn
        Private columnAbono As Global.System.Data.DataColumn
        Private columnSaldo As Global.System.Data.DataColumn
        Private columnTipoDocto As Global.System.Data.DataColumn
        Private columnEstatus As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "RptEdoCuentaCliente"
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

        Public ReadOnly Property FechaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFecha
            End Get
        End Property

        Public ReadOnly Property Cve_DocumentoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCve_Documento
            End Get
        End Property

        Public ReadOnly Property ReferenciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferencia
            End Get
        End Property

        Public ReadOnly Property ConceptoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConcepto
            End Get
        End Property

        Public ReadOnly Property CargoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCargo
            End Get
        End Property

        Public ReadOnly Property AbonoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAbono
            End Get
        End Property

        Public ReadOnly Property SaldoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSaldo
            End Get
        End Property

        Public ReadOnly Property TipoDoctoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTipoDocto
            End Get
        End Property

        Public ReadOnly Property EstatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEstatus
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As RptEdoCuentaClienteRow
            Get
                Return CType(Me.Rows(index), RptEdoCuentaClienteRow)
            End Get
        End Property

        Public Overloads Sub AddRptEdoCuentaClienteRow(ByVal row As RptEdoCuentaClienteRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewRptEdoCuentaClienteRow() As RptEdoCuentaClienteRow
            Return CType(Me.NewRow, RptEdoCuentaClienteRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RptEdoCuentaClienteDataTable = CType(MyBase.Clone, RptEdoCuentaClienteDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RptEdoCuentaClienteDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnFecha = MyBase.Columns("Fecha")
            Me.columnCve_Documento = MyBase.Columns("Cve_Documento")
            Me.columnReferencia = MyBase.Columns("Referencia")
            Me.columnConcepto = MyBase.Columns("Concepto")
            Me.columnCargo = MyBase.Columns("Cargo")
            Me.columnAbono = MyBase.Columns("Abono")
            Me.columnSaldo = MyBase.Columns("Saldo")
            Me.columnTipoDocto = MyBase.Columns("TipoDocto")
            Me.columnEstatus = MyBase.Columns("Estatus")
        End Sub

        Private Sub InitClass()
            Me.columnFecha = New Global.System.Data.DataColumn("Fecha", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFecha)
            Me.columnCve_Documento = New Global.System.Data.DataColumn("Cve_Documento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCve_Documento)
            Me.columnReferencia = New Global.System.Data.DataColumn("Referencia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReferencia)
            Me.columnConcepto = New Global.System.Data.DataColumn("Concepto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConcepto)
            Me.columnCargo = New Global.System.Data.DataColumn("Cargo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCargo)
            Me.columnAbono = New Global.System.Data.DataColumn("Abono", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAbono)
            Me.columnSaldo = New Global.System.Data.DataColumn("Saldo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSaldo)
            Me.columnTipoDocto = New Global.System.Data.DataColumn("TipoDocto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTipoDocto)
            Me.columnEstatus = New Global.System.Data.DataColumn("Estatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEstatus)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RptEdoCuentaClienteRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RptEdoCuentaClienteRow)
        End Function

    End Class

    <Global.System.Serializable()>
    Partial Public Class RptRepVentasDataTable
        Inherits Global.System.Data.TypedTableBase(Of RptRepVentasRow)

        Private columnmovimiento As Global.System.Data.DataColumn
        Private columnFolio As Global.System.Data.DataColumn
        Private columnFecha As Global.System.Data.DataColumn
        Private columnCliente As Global.System.Data.DataColumn
        Private columnNombre As Global.System.Data.DataColumn
        Private columnReferencia As Global.System.Data.DataColumn
        Private columnConcepto As Global.System.Data.DataColumn
        Private columnTipoDocto As Global.System.Data.DataColumn
        Private columnTipoCredito As Global.System.Data.DataColumn
        Private columnSucursal As Global.System.Data.DataColumn
        Private columnEstatus As Global.System.Data.DataColumn
        Private columnId_Usuario As Global.System.Data.DataColumn
        Private columnPedida As Global.System.Data.DataColumn
        Private columnSubTotal As Global.System.Data.DataColumn
        Private columnDescuento As Global.System.Data.DataColumn
        Private columnImpIva As Global.System.Data.DataColumn
        Private columnImporte As Global.System.Data.DataColumn
        Private columnMoneda As Global.System.Data.DataColumn
        Private columnTC As Global.System.Data.DataColumn
        Private columnTipoPago As Global.System.Data.DataColumn
        Private columnArticulo As Global.System.Data.DataColumn
        Private columnDescripcion As Global.System.Data.DataColumn
        Private columnUnidadVta As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "RptRepVentas"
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

        Public ReadOnly Property movimientoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmovimiento
            End Get
        End Property

        Public ReadOnly Property FolioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFolio
            End Get
        End Property

        Public ReadOnly Property FechaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFecha
            End Get
        End Property

        Public ReadOnly Property ClienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCliente
            End Get
        End Property

        Public ReadOnly Property NombreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNombre
            End Get
        End Property

        Public ReadOnly Property ReferenciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferencia
            End Get
        End Property

        Public ReadOnly Property ConceptoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConcepto
            End Get
        End Property

        Public ReadOnly Property TipoDoctoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTipoDocto
            End Get
        End Property

        Public ReadOnly Property TipoCreditoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTipoCredito
            End Get
        End Property

        Public ReadOnly Property SucursalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSucursal
            End Get
        End Property

        Public ReadOnly Property EstatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEstatus
            End Get
        End Property

        Public ReadOnly Property Id_UsuarioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnId_Usuario
            End Get
        End Property

        Public ReadOnly Property PedidaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPedida
            End Get
        End Property

        Public ReadOnly Property SubTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSubTotal
            End Get
        End Property

        Public ReadOnly Property DescuentoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescuento
            End Get
        End Property

        Public ReadOnly Property ImpIvaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImpIva
            End Get
        End Property

        Public ReadOnly Property ImporteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImporte
            End Get
        End Property

        Public ReadOnly Property MonedaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMoneda
            End Get
        End Property

        Public ReadOnly Property TCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTC
            End Get
        End Property

        Public ReadOnly Property TipoPagoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTipoPago
            End Get
        End Property

        Public ReadOnly Property ArticuloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnArticulo
            End Get
        End Property

        Public ReadOnly Property DescripcionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescripcion
            End Get
        End Property

        Public ReadOnly Property UnidadVtaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUnidadVta
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As RptRepVentasRow
            Get
                Return CType(Me.Rows(index), RptRepVentasRow)
            End Get
        End Property

        Public Overloads Sub AddRptRepVentasRow(ByVal row As RptRepVentasRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewRptRepVentasRow() As RptRepVentasRow
            Return CType(Me.NewRow, RptRepVentasRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RptRepVentasDataTable = CType(MyBase.Clone, RptRepVentasDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RptRepVentasDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnmovimiento = MyBase.Columns("movimiento")
            Me.columnFolio = MyBase.Columns("Folio")
            Me.columnFecha = MyBase.Columns("Fecha")
            Me.columnCliente = MyBase.Columns("Cliente")
            Me.columnNombre = MyBase.Columns("Nombre")
            Me.columnReferencia = MyBase.Columns("Referencia")
            Me.columnConcepto = MyBase.Columns("Concepto")
            Me.columnTipoDocto = MyBase.Columns("TipoDocto")
            Me.columnTipoCredito = MyBase.Columns("TipoCredito")
            Me.columnSucursal = MyBase.Columns("Sucursal")
            Me.columnEstatus = MyBase.Columns("Estatus")
            Me.columnId_Usuario = MyBase.Columns("Id_Usuario")
            Me.columnPedida = MyBase.Columns("Pedida")
            Me.columnSubTotal = MyBase.Columns("SubTotal")
            Me.columnDescuento = MyBase.Columns("Descuento")
            Me.columnImpIva = MyBase.Columns("ImpIva")
            Me.columnImporte = MyBase.Columns("Importe")
            Me.columnMoneda = MyBase.Columns("Moneda")
            Me.columnTC = MyBase.Columns("TC")
            Me.columnTipoPago = MyBase.Columns("TipoPago")
            Me.columnArticulo = MyBase.Columns("Articulo")
            Me.columnDescripcion = MyBase.Columns("Descripcion")
            Me.columnUnidadVta = MyBase.Columns("UnidadVta")
        End Sub

        Private Sub InitClass()
            Me.columnmovimiento = New Global.System.Data.DataColumn("movimiento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmovimiento)
            Me.columnFolio = New Global.System.Data.DataColumn("Folio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFolio)
            Me.columnFecha = New Global.System.Data.DataColumn("Fecha", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFecha)
            Me.columnCliente = New Global.System.Data.DataColumn("Cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCliente)
            Me.columnNombre = New Global.System.Data.DataColumn("Nombre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNombre)
            Me.columnReferencia = New Global.System.Data.DataColumn("Referencia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReferencia)
            Me.columnConcepto = New Global.System.Data.DataColumn("Concepto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConcepto)
            Me.columnTipoDocto = New Global.System.Data.DataColumn("TipoDocto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTipoDocto)
            Me.columnTipoCredito = New Global.System.Data.DataColumn("TipoCredito", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTipoCredito)
            Me.columnSucursal = New Global.System.Data.DataColumn("Sucursal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSucursal)
            Me.columnEstatus = New Global.System.Data.DataColumn("Estatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEstatus)
            Me.columnId_Usuario = New Global.System.Data.DataColumn("Id_Usuario", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId_Usuario)
            Me.columnPedida = New Global.System.Data.DataColumn("Pedida", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPedida)
            Me.columnSubTotal = New Global.System.Data.DataColumn("SubTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSubTotal)
            Me.columnDescuento = New Global.System.Data.DataColumn("Descuento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescuento)
            Me.columnImpIva = New Global.System.Data.DataColumn("ImpIva", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImpIva)
            Me.columnImporte = New Global.System.Data.DataColumn("Importe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImporte)
            Me.columnMoneda = New Global.System.Data.DataColumn("Moneda", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMoneda)
            Me.columnTC = New Global.System.Data.DataColumn("TC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTC)
            Me.columnTipoPago = New Global.System.Data.DataColumn("TipoPago", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTipoPago)
            Me.columnArticulo = New Global.System.Data.DataColumn("Articulo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnArticulo)
            Me.columnDescripcion = New Global.System.Data.DataColumn("Descripcion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescripcion)
            Me.columnUnidadVta = New Global.System.Data.DataColumn("UnidadVta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUnidadVta)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RptRepVentasRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RptRepVentasRow)
        End Function

    End Class

    Partial Public Class RptCotizacionRow
        Inherits Global.System.Data.DataRow

        Private tableRptCotizacion As RptCotizacionDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRptCotizacion = CType(Me.Table, RptCotizacionDataTable)
        End Sub

        Public Property logo() As Byte()
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.logoColumn), Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'logo' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.logoColumn) = value
            End Set
        End Property

        Public Property NombreEmpresa() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.NombreEmpresaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NombreEmpresa' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.NombreEmpresaColumn) = value
            End Set
        End Property

        Public Property RFCEmpresa() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.RFCEmpresaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RFCEmpresa' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.RFCEmpresaColumn) = value
            End Set
        End Property

        Public Property TelefonoEmpresa() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.TelefonoEmpresaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TelefonoEmpresa' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.TelefonoEmpresaColumn) = value
            End Set
        End Property

        Public Property Detalle1() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.Detalle1Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Detalle1' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.Detalle1Column) = value
            End Set
        End Property

        Public Property Detalle2() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.Detalle2Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Detalle2' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.Detalle2Column) = value
            End Set
        End Property

        Public Property tipodocto() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.tipodoctoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tipodocto' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.tipodoctoColumn) = value
            End Set
        End Property

        Public Property folio() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.folioColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'folio' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.folioColumn) = value
            End Set
        End Property

        Public Property fecha() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.fechaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fecha' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.fechaColumn) = value
            End Set
        End Property

        Public Property movimiento() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.movimientoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'movimiento' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.movimientoColumn) = value
            End Set
        End Property

        Public Property id_cliente() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.id_clienteColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'id_cliente' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.id_clienteColumn) = value
            End Set
        End Property

        Public Property Nombre() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.NombreColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Nombre' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.NombreColumn) = value
            End Set
        End Property

        Public Property direccion() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.direccionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'direccion' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.direccionColumn) = value
            End Set
        End Property

        Public Property entrecalles() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.entrecallesColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'entrecalles' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.entrecallesColumn) = value
            End Set
        End Property

        Public Property colonia() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.coloniaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'colonia' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.coloniaColumn) = value
            End Set
        End Property

        Public Property ciudad() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.ciudadColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ciudad' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.ciudadColumn) = value
            End Set
        End Property

        Public Property edo() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.edoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'edo' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.edoColumn) = value
            End Set
        End Property

        Public Property pais() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.paisColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'pais' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.paisColumn) = value
            End Set
        End Property

        Public Property cp() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.cpColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cp' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.cpColumn) = value
            End Set
        End Property

        Public Property rfc() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.rfcColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'rfc' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.rfcColumn) = value
            End Set
        End Property

        Public Property moneda() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.monedaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'moneda' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.monedaColumn) = value
            End Set
        End Property

        Public Property tcambio() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.tcambioColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tcambio' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.tcambioColumn) = value
            End Set
        End Property

        Public Property tipocredito() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.tipocreditoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tipocredito' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.tipocreditoColumn) = value
            End Set
        End Property

        Public Property PLAZO() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.PLAZOColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PLAZO' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.PLAZOColumn) = value
            End Set
        End Property

        Public Property fechavence() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.fechavenceColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fechavence' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.fechavenceColumn) = value
            End Set
        End Property

        Public Property concepto() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.conceptoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'concepto' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.conceptoColumn) = value
            End Set
        End Property

        Public Property ID_VENDEDOR() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.ID_VENDEDORColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_VENDEDOR' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.ID_VENDEDORColumn) = value
            End Set
        End Property

        Public Property NombreVendedor() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.NombreVendedorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NombreVendedor' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.NombreVendedorColumn) = value
            End Set
        End Property

        Public Property SobrePedido() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.SobrePedidoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SobrePedido' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.SobrePedidoColumn) = value
            End Set
        End Property

        Public Property articulo() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.articuloColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'articulo' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.articuloColumn) = value
            End Set
        End Property

        Public Property Descripcion() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.DescripcionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Descripcion' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.DescripcionColumn) = value
            End Set
        End Property

        Public Property unidadvta() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.unidadvtaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'unidadvta' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.unidadvtaColumn) = value
            End Set
        End Property

        Public Property cantidad() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.cantidadColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cantidad' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.cantidadColumn) = value
            End Set
        End Property

        Public Property precioventa() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.precioventaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'precioventa' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.precioventaColumn) = value
            End Set
        End Property

        Public Property importeart() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.importeartColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'importeart' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.importeartColumn) = value
            End Set
        End Property

        Public Property ivaart() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.ivaartColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ivaart' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.ivaartColumn) = value
            End Set
        End Property

        Public Property impuestoart() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.impuestoartColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'impuestoart' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.impuestoartColumn) = value
            End Set
        End Property

        Public Property descuentoart() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.descuentoartColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'descuentoart' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.descuentoartColumn) = value
            End Set
        End Property

        Public Property subtotalart() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.subtotalartColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'subtotalart' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.subtotalartColumn) = value
            End Set
        End Property

        Public Property subtotal() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.subtotalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'subtotal' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.subtotalColumn) = value
            End Set
        End Property

        Public Property impuesto() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.impuestoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'impuesto' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.impuestoColumn) = value
            End Set
        End Property

        Public Property descuento() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.descuentoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'descuento' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.descuentoColumn) = value
            End Set
        End Property

        Public Property total() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.totalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.totalColumn) = value
            End Set
        End Property

        Public Property Caso() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.CasoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Caso' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.CasoColumn) = value
            End Set
        End Property

        Public Property ServicioTaller() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.ServicioTallerColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ServicioTaller' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.ServicioTallerColumn) = value
            End Set
        End Property

        Public Property Mecanico() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.MecanicoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Mecanico' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.MecanicoColumn) = value
            End Set
        End Property

        Public Property oc() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.ocColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'oc' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.ocColumn) = value
            End Set
        End Property

        Public Property observaciones() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCotizacion.observacionesColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'observaciones' in table 'RptCotizacion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCotizacion.observacionesColumn) = value
            End Set
        End Property

    End Class

    Partial Public Class RptCFDI_33ARow
        Inherits Global.System.Data.DataRow

        Private tableRptCFDI_33A As RptCFDI_33ADataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRptCFDI_33A = CType(Me.Table, RptCFDI_33ADataTable)
        End Sub

        Public Property versionCFDI() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.versionCFDIColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'versionCFDI' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.versionCFDIColumn) = value
            End Set
        End Property

        Public Property uuid() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.uuidColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'uuid' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.uuidColumn) = value
            End Set
        End Property

        Public Property fechatimbrado() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.fechatimbradoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fechatimbrado' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.fechatimbradoColumn) = value
            End Set
        End Property

        Public Property sellocfd() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.sellocfdColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sellocfd' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.sellocfdColumn) = value
            End Set
        End Property

        Public Property sellosat() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.sellosatColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sellosat' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.sellosatColumn) = value
            End Set
        End Property

        Public Property nocertificado() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.nocertificadoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nocertificado' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.nocertificadoColumn) = value
            End Set
        End Property

        Public Property nocertificadosat() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.nocertificadosatColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nocertificadosat' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.nocertificadosatColumn) = value
            End Set
        End Property

        Public Property cadenasat() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.cadenasatColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cadenasat' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.cadenasatColumn) = value
            End Set
        End Property

        Public Property nombreempresa() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.nombreempresaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nombreempresa' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.nombreempresaColumn) = value
            End Set
        End Property

        Public Property detalle1() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.detalle1Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'detalle1' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.detalle1Column) = value
            End Set
        End Property

        Public Property telefonoempresa() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.telefonoempresaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'telefonoempresa' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.telefonoempresaColumn) = value
            End Set
        End Property

        Public Property detalle2() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.detalle2Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'detalle2' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.detalle2Column) = value
            End Set
        End Property

        Public Property rfcempresa() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.rfcempresaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'rfcempresa' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.rfcempresaColumn) = value
            End Set
        End Property

        Public Property lugarexpedicion() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.lugarexpedicionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lugarexpedicion' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.lugarexpedicionColumn) = value
            End Set
        End Property

        Public Property regimenfiscal() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.regimenfiscalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'regimenfiscal' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.regimenfiscalColumn) = value
            End Set
        End Property

        Public Property usocfdi() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.usocfdiColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'usocfdi' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.usocfdiColumn) = value
            End Set
        End Property

        Public Property metodopago() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.metodopagoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'metodopago' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.metodopagoColumn) = value
            End Set
        End Property

        Public Property formapago() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.formapagoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'formapago' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.formapagoColumn) = value
            End Set
        End Property

        Public Property noctapago() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.noctapagoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'noctapago' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.noctapagoColumn) = value
            End Set
        End Property

        Public Property moneda() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.monedaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'moneda' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.monedaColumn) = value
            End Set
        End Property

        Public Property tcambio() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.tcambioColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tcambio' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.tcambioColumn) = value
            End Set
        End Property

        Public Property observaciones() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.observacionesColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'observaciones' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.observacionesColumn) = value
            End Set
        End Property

        Public Property tipodocto() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.tipodoctoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tipodocto' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.tipodoctoColumn) = value
            End Set
        End Property

        Public Property seriefiscal() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.seriefiscalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'seriefiscal' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.seriefiscalColumn) = value
            End Set
        End Property

        Public Property folio() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.folioColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'folio' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.folioColumn) = value
            End Set
        End Property

        Public Property fecha() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.fechaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fecha' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.fechaColumn) = value
            End Set
        End Property

        Public Property movimiento() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.movimientoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'movimiento' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.movimientoColumn) = value
            End Set
        End Property

        Public Property id_cliente() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.id_clienteColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'id_cliente' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.id_clienteColumn) = value
            End Set
        End Property

        Public Property nombre() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.nombreColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nombre' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.nombreColumn) = value
            End Set
        End Property

        Public Property regimen_cliente() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.regimen_clienteColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'regimen_cliente' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.regimen_clienteColumn) = value
            End Set
        End Property

        Public Property rfc() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.rfcColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'rfc' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.rfcColumn) = value
            End Set
        End Property

        Public Property direccion() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.direccionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'direccion' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.direccionColumn) = value
            End Set
        End Property

        Public Property entrecalles() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.entrecallesColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'entrecalles' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.entrecallesColumn) = value
            End Set
        End Property

        Public Property colonia() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.coloniaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'colonia' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.coloniaColumn) = value
            End Set
        End Property

        Public Property ciudad() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.ciudadColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ciudad' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.ciudadColumn) = value
            End Set
        End Property

        Public Property edo() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.edoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'edo' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.edoColumn) = value
            End Set
        End Property

        Public Property pais() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.paisColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'pais' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.paisColumn) = value
            End Set
        End Property

        Public Property cp() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.cpColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cp' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.cpColumn) = value
            End Set
        End Property

        Public Property tipocredito() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.tipocreditoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tipocredito' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.tipocreditoColumn) = value
            End Set
        End Property

        Public Property plazo() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.plazoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'plazo' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.plazoColumn) = value
            End Set
        End Property

        Public Property fechavence() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.fechavenceColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fechavence' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.fechavenceColumn) = value
            End Set
        End Property

        Public Property concepto() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.conceptoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'concepto' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.conceptoColumn) = value
            End Set
        End Property

        Public Property id_vendedor() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.id_vendedorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'id_vendedor' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.id_vendedorColumn) = value
            End Set
        End Property

        Public Property nombrevendedor() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.nombrevendedorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nombrevendedor' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.nombrevendedorColumn) = value
            End Set
        End Property

        Public Property emailvendedor() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.emailvendedorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'emailvendedor' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.emailvendedorColumn) = value
            End Set
        End Property

        Public Property c_claveprodserv() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.c_claveprodservColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'c_claveprodserv' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.c_claveprodservColumn) = value
            End Set
        End Property

        Public Property c_claveunidad() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.c_claveunidadColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'c_claveunidad' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.c_claveunidadColumn) = value
            End Set
        End Property

        Public Property articulo() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.articuloColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'articulo' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.articuloColumn) = value
            End Set
        End Property

        Public Property descripcion() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.descripcionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'descripcion' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.descripcionColumn) = value
            End Set
        End Property

        Public Property unidadvta() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.unidadvtaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'unidadvta' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.unidadvtaColumn) = value
            End Set
        End Property

        Public Property cantidad() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.cantidadColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cantidad' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.cantidadColumn) = value
            End Set
        End Property

        Public Property precioventa() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.precioventaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'precioventa' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.precioventaColumn) = value
            End Set
        End Property

        Public Property importeart() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.importeartColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'importeart' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.importeartColumn) = value
            End Set
        End Property

        Public Property ivaart() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.ivaartColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ivaart' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.ivaartColumn) = value
            End Set
        End Property

        Public Property impuesto() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.impuestoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'impuesto' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.impuestoColumn) = value
            End Set
        End Property

        Public Property impuestoart() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.impuestoartColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'impuestoart' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.impuestoartColumn) = value
            End Set
        End Property

        Public Property descuentoart() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.descuentoartColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'descuentoart' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.descuentoartColumn) = value
            End Set
        End Property

        Public Property subtotalart() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.subtotalartColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'subtotalart' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.subtotalartColumn) = value
            End Set
        End Property

        Public Property subtotal() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.subtotalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'subtotal' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.subtotalColumn) = value
            End Set
        End Property

        Public Property impuestos() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.impuestosColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'impuestos' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.impuestosColumn) = value
            End Set
        End Property

        Public Property impuestosret() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.impuestosretColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'impuestosret' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.impuestosretColumn) = value
            End Set
        End Property

        Public Property descuentos() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.descuentosColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'descuentos' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.descuentosColumn) = value
            End Set
        End Property

        Public Property total() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.totalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.totalColumn) = value
            End Set
        End Property

        Public Property renglones() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.renglonesColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'renglones' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.renglonesColumn) = value
            End Set
        End Property

        Public Property caso() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.casoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'caso' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.casoColumn) = value
            End Set
        End Property

        Public Property serviciotaller() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.serviciotallerColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'serviciotaller' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.serviciotallerColumn) = value
            End Set
        End Property

        Public Property mecanico() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.mecanicoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'mecanico' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.mecanicoColumn) = value
            End Set
        End Property

        Public Property Cfdi_TipoRelacion() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.Cfdi_TipoRelacionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Cfdi_TipoRelacion' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.Cfdi_TipoRelacionColumn) = value
            End Set
        End Property

        Public Property CFDI_Rel() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.CFDI_RelColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CFDI_Rel' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.CFDI_RelColumn) = value
            End Set
        End Property

        Public Property ImporteconLetra() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.ImporteconLetraColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImporteconLetra' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.ImporteconLetraColumn) = value
            End Set
        End Property

        Public Property qr() As Byte()
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.qrColumn), Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'qr' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.qrColumn) = value
            End Set
        End Property

        Public Property logo() As Byte()
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.logoColumn), Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'logo' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.logoColumn) = value
            End Set
        End Property

        Public Property ExpedidoEn() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.ExpedidoEnColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExpedidoEn' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.ExpedidoEnColumn) = value
            End Set
        End Property

        Public Property oc() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.ocColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'oc' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.ocColumn) = value
            End Set
        End Property

        Public Property Text_CCPorte() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33A.Text_CCPorteColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Text_CCPorte' in table 'RptCFDI_33A' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33A.Text_CCPorteColumn) = value
            End Set
        End Property

    End Class

    Partial Public Class RptCFDI_33BRow
        Inherits Global.System.Data.DataRow

        Private tableRptCFDI_33B As RptCFDI_33BDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRptCFDI_33B = CType(Me.Table, RptCFDI_33BDataTable)
        End Sub

        Public Property versionCFDI() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.versionCFDIColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'versionCFDI' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.versionCFDIColumn) = value
            End Set
        End Property

        Public Property uuid() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.uuidColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'uuid' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.uuidColumn) = value
            End Set
        End Property

        Public Property fechatimbrado() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.fechatimbradoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fechatimbrado' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.fechatimbradoColumn) = value
            End Set
        End Property

        Public Property sellocfd() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.sellocfdColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sellocfd' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.sellocfdColumn) = value
            End Set
        End Property

        Public Property sellosat() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.sellosatColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sellosat' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.sellosatColumn) = value
            End Set
        End Property

        Public Property nocertificado() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.nocertificadoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nocertificado' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.nocertificadoColumn) = value
            End Set
        End Property

        Public Property nocertificadosat() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.nocertificadosatColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nocertificadosat' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.nocertificadosatColumn) = value
            End Set
        End Property

        Public Property cadenasat() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.cadenasatColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cadenasat' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.cadenasatColumn) = value
            End Set
        End Property

        Public Property nombreempresa() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.nombreempresaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nombreempresa' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.nombreempresaColumn) = value
            End Set
        End Property

        Public Property detalle1() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.detalle1Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'detalle1' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.detalle1Column) = value
            End Set
        End Property

        Public Property telefonoempresa() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.telefonoempresaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'telefonoempresa' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.telefonoempresaColumn) = value
            End Set
        End Property

        Public Property detalle2() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.detalle2Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'detalle2' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.detalle2Column) = value
            End Set
        End Property

        Public Property rfcempresa() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.rfcempresaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'rfcempresa' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.rfcempresaColumn) = value
            End Set
        End Property

        Public Property lugarexpedicion() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.lugarexpedicionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lugarexpedicion' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.lugarexpedicionColumn) = value
            End Set
        End Property

        Public Property regimenfiscal() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.regimenfiscalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'regimenfiscal' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.regimenfiscalColumn) = value
            End Set
        End Property

        Public Property usocfdi() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.usocfdiColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'usocfdi' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.usocfdiColumn) = value
            End Set
        End Property

        Public Property metodopago() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.metodopagoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'metodopago' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.metodopagoColumn) = value
            End Set
        End Property

        Public Property formapago() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.formapagoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'formapago' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.formapagoColumn) = value
            End Set
        End Property

        Public Property noctapago() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.noctapagoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'noctapago' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.noctapagoColumn) = value
            End Set
        End Property

        Public Property moneda() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.monedaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'moneda' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.monedaColumn) = value
            End Set
        End Property

        Public Property tcambio() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.tcambioColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tcambio' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.tcambioColumn) = value
            End Set
        End Property

        Public Property observaciones() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.observacionesColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'observaciones' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.observacionesColumn) = value
            End Set
        End Property

        Public Property tipodocto() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.tipodoctoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tipodocto' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.tipodoctoColumn) = value
            End Set
        End Property

        Public Property seriefiscal() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.seriefiscalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'seriefiscal' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.seriefiscalColumn) = value
            End Set
        End Property

        Public Property folio() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.folioColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'folio' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.folioColumn) = value
            End Set
        End Property

        Public Property fecha() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.fechaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fecha' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.fechaColumn) = value
            End Set
        End Property

        Public Property movimiento() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.movimientoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'movimiento' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.movimientoColumn) = value
            End Set
        End Property

        Public Property id_cliente() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.id_clienteColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'id_cliente' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.id_clienteColumn) = value
            End Set
        End Property

        Public Property nombre() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.nombreColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nombre' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.nombreColumn) = value
            End Set
        End Property

        Public Property regimen_cliente() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.regimen_clienteColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'regimen_cliente' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.regimen_clienteColumn) = value
            End Set
        End Property

        Public Property rfc() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.rfcColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'rfc' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.rfcColumn) = value
            End Set
        End Property

        Public Property direccion() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.direccionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'direccion' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.direccionColumn) = value
            End Set
        End Property

        Public Property entrecalles() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.entrecallesColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'entrecalles' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.entrecallesColumn) = value
            End Set
        End Property

        Public Property colonia() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.coloniaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'colonia' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.coloniaColumn) = value
            End Set
        End Property

        Public Property ciudad() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.ciudadColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ciudad' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.ciudadColumn) = value
            End Set
        End Property

        Public Property edo() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.edoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'edo' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.edoColumn) = value
            End Set
        End Property

        Public Property pais() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.paisColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'pais' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.paisColumn) = value
            End Set
        End Property

        Public Property cp() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.cpColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cp' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.cpColumn) = value
            End Set
        End Property

        Public Property concepto() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.conceptoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'concepto' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.conceptoColumn) = value
            End Set
        End Property

        Public Property id_vendedor() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.id_vendedorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'id_vendedor' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.id_vendedorColumn) = value
            End Set
        End Property

        Public Property nombrevendedor() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.nombrevendedorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nombrevendedor' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.nombrevendedorColumn) = value
            End Set
        End Property

        Public Property emailvendedor() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.emailvendedorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'emailvendedor' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.emailvendedorColumn) = value
            End Set
        End Property

        Public Property c_claveprodserv() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.c_claveprodservColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'c_claveprodserv' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.c_claveprodservColumn) = value
            End Set
        End Property

        Public Property c_claveunidad() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.c_claveunidadColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'c_claveunidad' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.c_claveunidadColumn) = value
            End Set
        End Property

        Public Property articulo() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.articuloColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'articulo' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.articuloColumn) = value
            End Set
        End Property

        Public Property descripcion() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.descripcionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'descripcion' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.descripcionColumn) = value
            End Set
        End Property

        Public Property unidadvta() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.unidadvtaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'unidadvta' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.unidadvtaColumn) = value
            End Set
        End Property

        Public Property cantidad() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.cantidadColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cantidad' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.cantidadColumn) = value
            End Set
        End Property

        Public Property precioventa() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.precioventaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'precioventa' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.precioventaColumn) = value
            End Set
        End Property

        Public Property importeart() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.importeartColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'importeart' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.importeartColumn) = value
            End Set
        End Property

        Public Property ivaart() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.ivaartColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ivaart' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.ivaartColumn) = value
            End Set
        End Property

        Public Property impuesto() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.impuestoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'impuesto' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.impuestoColumn) = value
            End Set
        End Property

        Public Property impuestoart() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.impuestoartColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'impuestoart' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.impuestoartColumn) = value
            End Set
        End Property

        Public Property subtotalart() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.subtotalartColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'subtotalart' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.subtotalartColumn) = value
            End Set
        End Property

        Public Property subtotal() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.subtotalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'subtotal' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.subtotalColumn) = value
            End Set
        End Property

        Public Property impuestos() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.impuestosColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'impuestos' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.impuestosColumn) = value
            End Set
        End Property

        Public Property total() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.totalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.totalColumn) = value
            End Set
        End Property

        Public Property Cfdi_TipoRelacion() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.Cfdi_TipoRelacionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Cfdi_TipoRelacion' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.Cfdi_TipoRelacionColumn) = value
            End Set
        End Property

        Public Property CFDI_Rel() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.CFDI_RelColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CFDI_Rel' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.CFDI_RelColumn) = value
            End Set
        End Property

        Public Property ImporteconLetra() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.ImporteconLetraColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImporteconLetra' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.ImporteconLetraColumn) = value
            End Set
        End Property

        Public Property qr() As Byte()
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.qrColumn), Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'qr' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.qrColumn) = value
            End Set
        End Property

        Public Property logo() As Byte()
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33B.logoColumn), Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'logo' in table 'RptCFDI_33B' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33B.logoColumn) = value
            End Set
        End Property

    End Class

    Partial Public Class RptCFDI_33CRow
        Inherits Global.System.Data.DataRow

        Private tableRptCFDI_33C As RptCFDI_33CDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRptCFDI_33C = CType(Me.Table, RptCFDI_33CDataTable)
        End Sub

        Public Property versionCFDI() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.versionCFDIColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'versionCFDI' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.versionCFDIColumn) = value
            End Set
        End Property

        Public Property uuid() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.uuidColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'uuid' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.uuidColumn) = value
            End Set
        End Property

        Public Property fechatimbrado() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.fechatimbradoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fechatimbrado' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.fechatimbradoColumn) = value
            End Set
        End Property

        Public Property sellocfd() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.sellocfdColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sellocfd' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.sellocfdColumn) = value
            End Set
        End Property

        Public Property sellosat() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.sellosatColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sellosat' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.sellosatColumn) = value
            End Set
        End Property

        Public Property nocertificado() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.nocertificadoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nocertificado' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.nocertificadoColumn) = value
            End Set
        End Property

        Public Property nocertificadosat() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.nocertificadosatColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nocertificadosat' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.nocertificadosatColumn) = value
            End Set
        End Property

        Public Property cadenasat() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.cadenasatColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cadenasat' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.cadenasatColumn) = value
            End Set
        End Property

        Public Property nombreempresa() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.nombreempresaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nombreempresa' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.nombreempresaColumn) = value
            End Set
        End Property

        Public Property detalle1() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.detalle1Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'detalle1' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.detalle1Column) = value
            End Set
        End Property

        Public Property telefonoempresa() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.telefonoempresaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'telefonoempresa' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.telefonoempresaColumn) = value
            End Set
        End Property

        Public Property detalle2() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.detalle2Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'detalle2' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.detalle2Column) = value
            End Set
        End Property

        Public Property rfcempresa() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.rfcempresaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'rfcempresa' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.rfcempresaColumn) = value
            End Set
        End Property

        Public Property lugarexpedicion() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.lugarexpedicionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lugarexpedicion' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.lugarexpedicionColumn) = value
            End Set
        End Property

        Public Property regimenfiscal() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.regimenfiscalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'regimenfiscal' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.regimenfiscalColumn) = value
            End Set
        End Property

        Public Property usocfdi() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.usocfdiColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'usocfdi' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.usocfdiColumn) = value
            End Set
        End Property

        Public Property metodopago() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.metodopagoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'metodopago' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.metodopagoColumn) = value
            End Set
        End Property

        Public Property formapago() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.formapagoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'formapago' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.formapagoColumn) = value
            End Set
        End Property

        Public Property noctapago() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.noctapagoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'noctapago' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.noctapagoColumn) = value
            End Set
        End Property

        Public Property moneda() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.monedaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'moneda' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.monedaColumn) = value
            End Set
        End Property

        Public Property tcambio() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.tcambioColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tcambio' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.tcambioColumn) = value
            End Set
        End Property

        Public Property observaciones() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.observacionesColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'observaciones' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.observacionesColumn) = value
            End Set
        End Property

        Public Property tipodocto() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.tipodoctoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tipodocto' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.tipodoctoColumn) = value
            End Set
        End Property

        Public Property seriefiscal() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.seriefiscalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'seriefiscal' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.seriefiscalColumn) = value
            End Set
        End Property

        Public Property folio() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.folioColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'folio' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.folioColumn) = value
            End Set
        End Property

        Public Property fecha() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.fechaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fecha' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.fechaColumn) = value
            End Set
        End Property

        Public Property movimiento() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.movimientoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'movimiento' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.movimientoColumn) = value
            End Set
        End Property

        Public Property id_cliente() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.id_clienteColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'id_cliente' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.id_clienteColumn) = value
            End Set
        End Property

        Public Property nombre() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.nombreColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nombre' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.nombreColumn) = value
            End Set
        End Property

        Public Property regimen_cliente() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.regimen_clienteColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'regimen_cliente' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.regimen_clienteColumn) = value
            End Set
        End Property

        Public Property rfc() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.rfcColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'rfc' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.rfcColumn) = value
            End Set
        End Property

        Public Property direccion() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.direccionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'direccion' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.direccionColumn) = value
            End Set
        End Property

        Public Property entrecalles() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.entrecallesColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'entrecalles' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.entrecallesColumn) = value
            End Set
        End Property

        Public Property colonia() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.coloniaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'colonia' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.coloniaColumn) = value
            End Set
        End Property

        Public Property ciudad() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.ciudadColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ciudad' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.ciudadColumn) = value
            End Set
        End Property

        Public Property edo() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.edoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'edo' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.edoColumn) = value
            End Set
        End Property

        Public Property pais() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.paisColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'pais' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.paisColumn) = value
            End Set
        End Property

        Public Property cp() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.cpColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cp' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.cpColumn) = value
            End Set
        End Property

        Public Property bancoEmisor() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.bancoEmisorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'bancoEmisor' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.bancoEmisorColumn) = value
            End Set
        End Property

        Public Property rfcbancoE() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.rfcbancoEColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'rfcbancoE' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.rfcbancoEColumn) = value
            End Set
        End Property

        Public Property CtaEmisor() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.CtaEmisorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CtaEmisor' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.CtaEmisorColumn) = value
            End Set
        End Property

        Public Property bancoReceptor() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.bancoReceptorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'bancoReceptor' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.bancoReceptorColumn) = value
            End Set
        End Property

        Public Property rfcbancoR() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.rfcbancoRColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'rfcbancoR' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.rfcbancoRColumn) = value
            End Set
        End Property

        Public Property CtaReceptor() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.CtaReceptorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CtaReceptor' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.CtaReceptorColumn) = value
            End Set
        End Property

        Public Property OperacionBanco() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.OperacionBancoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OperacionBanco' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.OperacionBancoColumn) = value
            End Set
        End Property

        Public Property c_claveprodserv() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.c_claveprodservColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'c_claveprodserv' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.c_claveprodservColumn) = value
            End Set
        End Property

        Public Property c_claveunidad() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.c_claveunidadColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'c_claveunidad' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.c_claveunidadColumn) = value
            End Set
        End Property

        Public Property descripcion() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.descripcionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'descripcion' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.descripcionColumn) = value
            End Set
        End Property

        Public Property cantidad() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.cantidadColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cantidad' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.cantidadColumn) = value
            End Set
        End Property

        Public Property precioventa() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.precioventaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'precioventa' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.precioventaColumn) = value
            End Set
        End Property

        Public Property importeart() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.importeartColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'importeart' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.importeartColumn) = value
            End Set
        End Property

        Public Property total() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.totalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.totalColumn) = value
            End Set
        End Property

        Public Property uuid_Fact() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.uuid_FactColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'uuid_Fact' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.uuid_FactColumn) = value
            End Set
        End Property

        Public Property seriefolio_Fact() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.seriefolio_FactColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'seriefolio_Fact' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.seriefolio_FactColumn) = value
            End Set
        End Property

        Public Property c_MetodoPago_Fact() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.c_MetodoPago_FactColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'c_MetodoPago_Fact' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.c_MetodoPago_FactColumn) = value
            End Set
        End Property

        Public Property numParcialidad() As Integer
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.numParcialidadColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'numParcialidad' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.numParcialidadColumn) = value
            End Set
        End Property

        Public Property total_Fact() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.total_FactColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total_Fact' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.total_FactColumn) = value
            End Set
        End Property

        Public Property saldoAnt_Fact() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.saldoAnt_FactColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'saldoAnt_Fact' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.saldoAnt_FactColumn) = value
            End Set
        End Property

        Public Property saldoAct_Fact() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.saldoAct_FactColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'saldoAct_Fact' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.saldoAct_FactColumn) = value
            End Set
        End Property

        Public Property MontoPago_Fact() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.MontoPago_FactColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MontoPago_Fact' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.MontoPago_FactColumn) = value
            End Set
        End Property

        Public Property Cfdi_TipoRelacion() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.Cfdi_TipoRelacionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Cfdi_TipoRelacion' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.Cfdi_TipoRelacionColumn) = value
            End Set
        End Property

        Public Property CFDI_Rel() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.CFDI_RelColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CFDI_Rel' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.CFDI_RelColumn) = value
            End Set
        End Property

        Public Property ImporteconLetra() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.ImporteconLetraColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImporteconLetra' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.ImporteconLetraColumn) = value
            End Set
        End Property

        Public Property qr() As Byte()
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.qrColumn), Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'qr' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.qrColumn) = value
            End Set
        End Property

        Public Property logo() As Byte()
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_33C.logoColumn), Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'logo' in table 'RptCFDI_33C' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_33C.logoColumn) = value
            End Set
        End Property

    End Class

    Partial Public Class RptCFDI_InfoBancariaRow
        Inherits Global.System.Data.DataRow

        Private tableRptCFDI_InfoBancaria As RptCFDI_InfoBancariaDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRptCFDI_InfoBancaria = CType(Me.Table, RptCFDI_InfoBancariaDataTable)
        End Sub

        Public Property Banco() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_InfoBancaria.BancoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Banco' in table 'RptCFDI_InfoBancaria' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_InfoBancaria.BancoColumn) = value
            End Set
        End Property

        Public Property Cuenta() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_InfoBancaria.CuentaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Cuenta' in table 'RptCFDI_InfoBancaria' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_InfoBancaria.CuentaColumn) = value
            End Set
        End Property

        Public Property Clabe() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_InfoBancaria.ClabeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Clabe' in table 'RptCFDI_InfoBancaria' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_InfoBancaria.ClabeColumn) = value
            End Set
        End Property

        Public Property Movimiento() As String
            Get
                Try
                    Return CType(Me(Me.tableRptCFDI_InfoBancaria.MovimientoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Movimiento' in table 'RptCFDI_InfoBancaria' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptCFDI_InfoBancaria.MovimientoColumn) = value
            End Set
        End Property

    End Class

    Partial Public Class RptCfdi_FacturasRow
        Inherits Global.System.Data.DataRow

        Private tableRptCfdi_Facturas As RptCfdi_FacturasDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRptCfdi_Facturas = CType(Me.Table, RptCfdi_FacturasDataTable)
        End Sub

    End Class

    Partial Public Class RptEntregaArtPromoRow
        Inherits Global.System.Data.DataRow

        Private tableRptEntregaArtPromo As RptEntregaArtPromoDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRptEntregaArtPromo = CType(Me.Table, RptEntregaArtPromoDataTable)
        End Sub

        Public Property nombreempresa() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEntregaArtPromo.nombreempresaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nombreempresa' in table 'RptEntregaArtPromo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEntregaArtPromo.nombreempresaColumn) = value
            End Set
        End Property

        Public Property detalle1() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEntregaArtPromo.detalle1Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'detalle1' in table 'RptEntregaArtPromo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEntregaArtPromo.detalle1Column) = value
            End Set
        End Property

        Public Property telefonoempresa() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEntregaArtPromo.telefonoempresaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'telefonoempresa' in table 'RptEntregaArtPromo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEntregaArtPromo.telefonoempresaColumn) = value
            End Set
        End Property

        Public Property detalle2() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEntregaArtPromo.detalle2Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'detalle2' in table 'RptEntregaArtPromo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEntregaArtPromo.detalle2Column) = value
            End Set
        End Property

        Public Property rfcempresa() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEntregaArtPromo.rfcempresaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'rfcempresa' in table 'RptEntregaArtPromo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEntregaArtPromo.rfcempresaColumn) = value
            End Set
        End Property

        Public Property uuid() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEntregaArtPromo.uuidColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'uuid' in table 'RptEntregaArtPromo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEntregaArtPromo.uuidColumn) = value
            End Set
        End Property

        Public Property serie() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEntregaArtPromo.serieColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'serie' in table 'RptEntregaArtPromo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEntregaArtPromo.serieColumn) = value
            End Set
        End Property

        Public Property folio() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEntregaArtPromo.folioColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'folio' in table 'RptEntregaArtPromo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEntregaArtPromo.folioColumn) = value
            End Set
        End Property

        Public Property fecha() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEntregaArtPromo.fechaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fecha' in table 'RptEntregaArtPromo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEntregaArtPromo.fechaColumn) = value
            End Set
        End Property

        Public Property movimiento() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEntregaArtPromo.movimientoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'movimiento' in table 'RptEntregaArtPromo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEntregaArtPromo.movimientoColumn) = value
            End Set
        End Property

        Public Property id_cliente() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEntregaArtPromo.id_clienteColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'id_cliente' in table 'RptEntregaArtPromo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEntregaArtPromo.id_clienteColumn) = value
            End Set
        End Property

        Public Property nombre() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEntregaArtPromo.nombreColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nombre' in table 'RptEntregaArtPromo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEntregaArtPromo.nombreColumn) = value
            End Set
        End Property

        Public Property rfc() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEntregaArtPromo.rfcColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'rfc' in table 'RptEntregaArtPromo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEntregaArtPromo.rfcColumn) = value
            End Set
        End Property

        Public Property Vendedor() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEntregaArtPromo.VendedorColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Vendedor' in table 'RptEntregaArtPromo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEntregaArtPromo.VendedorColumn) = value
            End Set
        End Property

        Public Property idPromo() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEntregaArtPromo.idPromoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idPromo' in table 'RptEntregaArtPromo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEntregaArtPromo.idPromoColumn) = value
            End Set
        End Property

        Public Property clavePromo() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEntregaArtPromo.clavePromoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'clavePromo' in table 'RptEntregaArtPromo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEntregaArtPromo.clavePromoColumn) = value
            End Set
        End Property

        Public Property opcionPromo() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEntregaArtPromo.opcionPromoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'opcionPromo' in table 'RptEntregaArtPromo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEntregaArtPromo.opcionPromoColumn) = value
            End Set
        End Property

        Public Property vigencia() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEntregaArtPromo.vigenciaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vigencia' in table 'RptEntregaArtPromo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEntregaArtPromo.vigenciaColumn) = value
            End Set
        End Property

        Public Property articulo() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEntregaArtPromo.articuloColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'articulo' in table 'RptEntregaArtPromo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEntregaArtPromo.articuloColumn) = value
            End Set
        End Property

        Public Property descripcion() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEntregaArtPromo.descripcionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'descripcion' in table 'RptEntregaArtPromo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEntregaArtPromo.descripcionColumn) = value
            End Set
        End Property

        Public Property unidadvta() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEntregaArtPromo.unidadvtaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'unidadvta' in table 'RptEntregaArtPromo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEntregaArtPromo.unidadvtaColumn) = value
            End Set
        End Property

        Public Property cantidad() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEntregaArtPromo.cantidadColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cantidad' in table 'RptEntregaArtPromo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEntregaArtPromo.cantidadColumn) = value
            End Set
        End Property

        Public Property logo() As Byte()
            Get
                Try
                    Return CType(Me(Me.tableRptEntregaArtPromo.logoColumn), Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'logo' in table 'RptEntregaArtPromo' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEntregaArtPromo.logoColumn) = value
            End Set
        End Property

    End Class

    Partial Public Class rptPolizasRow
        Inherits Global.System.Data.DataRow

        Private tablerptPolizas As rptPolizasDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablerptPolizas = CType(Me.Table, rptPolizasDataTable)
        End Sub

        Public Property Empresa() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.EmpresaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Empresa' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.EmpresaColumn) = value
            End Set
        End Property

        Public Property Sucursal() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.SucursalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sucursal' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.SucursalColumn) = value
            End Set
        End Property

        Public Property Fecha() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.FechaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fecha' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.FechaColumn) = value
            End Set
        End Property

        Public Property Poliza() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.PolizaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Poliza' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.PolizaColumn) = value
            End Set
        End Property

        Public Property Serie() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.SerieColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Serie' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.SerieColumn) = value
            End Set
        End Property

        Public Property Numero() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.NumeroColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Numero' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.NumeroColumn) = value
            End Set
        End Property

        Public Property Usuario() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.UsuarioColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Usuario' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.UsuarioColumn) = value
            End Set
        End Property

        Public Property ConceptoPoliza() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.ConceptoPolizaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ConceptoPoliza' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.ConceptoPolizaColumn) = value
            End Set
        End Property

        Public Property Referencia() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.ReferenciaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Referencia' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.ReferenciaColumn) = value
            End Set
        End Property

        Public Property Renglon() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.RenglonColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Renglon' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.RenglonColumn) = value
            End Set
        End Property

        Public Property id_cuentaCtb() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.id_cuentaCtbColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'id_cuentaCtb' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.id_cuentaCtbColumn) = value
            End Set
        End Property

        Public Property Nombre() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.NombreColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Nombre' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.NombreColumn) = value
            End Set
        End Property

        Public Property ConceptoDet() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.ConceptoDetColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ConceptoDet' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.ConceptoDetColumn) = value
            End Set
        End Property

        Public Property Debe() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.DebeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Debe' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.DebeColumn) = value
            End Set
        End Property

        Public Property Haber() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.HaberColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Haber' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.HaberColumn) = value
            End Set
        End Property

    End Class

    Partial Public Class RptEdoCuentaClienteRow
        Inherits Global.System.Data.DataRow

        Private tableRptEdoCuentaCliente As RptEdoCuentaClienteDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRptEdoCuentaCliente = CType(Me.Table, RptEdoCuentaClienteDataTable)
        End Sub

        Public Property Fecha() As Date
            Get
                Try
                    Return CType(Me(Me.tableRptEdoCuentaCliente.FechaColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fecha' in table 'RptEdoCuentaCliente' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEdoCuentaCliente.FechaColumn) = value
            End Set
        End Property

        Public Property Cve_Documento() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEdoCuentaCliente.Cve_DocumentoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Cve_Documento' in table 'RptEdoCuentaCliente' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEdoCuentaCliente.Cve_DocumentoColumn) = value
            End Set
        End Property

        Public Property Referencia() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEdoCuentaCliente.ReferenciaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Referencia' in table 'RptEdoCuentaCliente' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEdoCuentaCliente.ReferenciaColumn) = value
            End Set
        End Property

        Public Property Concepto() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEdoCuentaCliente.ConceptoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Concepto' in table 'RptEdoCuentaCliente' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEdoCuentaCliente.ConceptoColumn) = value
            End Set
        End Property

        Public Property Cargo() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEdoCuentaCliente.CargoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Cargo' in table 'RptEdoCuentaCliente' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEdoCuentaCliente.CargoColumn) = value
            End Set
        End Property

        Public Property Abono() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEdoCuentaCliente.AbonoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Abono' in table 'RptEdoCuentaCliente' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEdoCuentaCliente.AbonoColumn) = value
            End Set
        End Property

        Public Property Saldo() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEdoCuentaCliente.SaldoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Saldo' in table 'RptEdoCuentaCliente' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEdoCuentaCliente.SaldoColumn) = value
            End Set
        End Property

        Public Property TipoDocto() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEdoCuentaCliente.TipoDoctoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TipoDocto' in table 'RptEdoCuentaCliente' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEdoCuentaCliente.TipoDoctoColumn) = value
            End Set
        End Property

        Public Property Estatus() As String
            Get
                Try
                    Return CType(Me(Me.tableRptEdoCuentaCliente.EstatusColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Estatus' in table 'RptEdoCuentaCliente' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptEdoCuentaCliente.EstatusColumn) = value
            End Set
        End Property

    End Class

    Partial Public Class RptRepVentasRow
        Inherits Global.System.Data.DataRow

        Private tableRptRepVentas As RptRepVentasDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRptRepVentas = CType(Me.Table, RptRepVentasDataTable)
        End Sub

        Public Property movimiento() As String
            Get
                Try
                    Return CType(Me(Me.tableRptRepVentas.movimientoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'movimiento' in table 'RptRepVentas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptRepVentas.movimientoColumn) = value
            End Set
        End Property

        Public Property Folio() As String
            Get
                Try
                    Return CType(Me(Me.tableRptRepVentas.FolioColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Folio' in table 'RptRepVentas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptRepVentas.FolioColumn) = value
            End Set
        End Property

        Public Property Fecha() As String
            Get
                Try
                    Return CType(Me(Me.tableRptRepVentas.FechaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fecha' in table 'RptRepVentas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptRepVentas.FechaColumn) = value
            End Set
        End Property

        Public Property Cliente() As String
            Get
                Try
                    Return CType(Me(Me.tableRptRepVentas.ClienteColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Cliente' in table 'RptRepVentas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptRepVentas.ClienteColumn) = value
            End Set
        End Property

        Public Property Nombre() As String
            Get
                Try
                    Return CType(Me(Me.tableRptRepVentas.NombreColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Nombre' in table 'RptRepVentas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptRepVentas.NombreColumn) = value
            End Set
        End Property

        Public Property Referencia() As String
            Get
                Try
                    Return CType(Me(Me.tableRptRepVentas.ReferenciaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Referencia' in table 'RptRepVentas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptRepVentas.ReferenciaColumn) = value
            End Set
        End Property

        Public Property Concepto() As String
            Get
                Try
                    Return CType(Me(Me.tableRptRepVentas.ConceptoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Concepto' in table 'RptRepVentas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptRepVentas.ConceptoColumn) = value
            End Set
        End Property

        Public Property TipoDocto() As String
            Get
                Try
                    Return CType(Me(Me.tableRptRepVentas.TipoDoctoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TipoDocto' in table 'RptRepVentas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptRepVentas.TipoDoctoColumn) = value
            End Set
        End Property

        Public Property TipoCredito() As String
            Get
                Try
                    Return CType(Me(Me.tableRptRepVentas.TipoCreditoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TipoCredito' in table 'RptRepVentas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptRepVentas.TipoCreditoColumn) = value
            End Set
        End Property

        Public Property Sucursal() As String
            Get
                Try
                    Return CType(Me(Me.tableRptRepVentas.SucursalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sucursal' in table 'RptRepVentas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptRepVentas.SucursalColumn) = value
            End Set
        End Property

        Public Property Estatus() As String
            Get
                Try
                    Return CType(Me(Me.tableRptRepVentas.EstatusColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Estatus' in table 'RptRepVentas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptRepVentas.EstatusColumn) = value
            End Set
        End Property

        Public Property Id_Usuario() As String
            Get
                Try
                    Return CType(Me(Me.tableRptRepVentas.Id_UsuarioColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Id_Usuario' in table 'RptRepVentas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptRepVentas.Id_UsuarioColumn) = value
            End Set
        End Property

        Public Property Pedida() As String
            Get
                Try
                    Return CType(Me(Me.tableRptRepVentas.PedidaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Pedida' in table 'RptRepVentas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptRepVentas.PedidaColumn) = value
            End Set
        End Property

        Public Property SubTotal() As String
            Get
                Try
                    Return CType(Me(Me.tableRptRepVentas.SubTotalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SubTotal' in table 'RptRepVentas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptRepVentas.SubTotalColumn) = value
            End Set
        End Property

        Public Property Descuento() As String
            Get
                Try
                    Return CType(Me(Me.tableRptRepVentas.DescuentoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Descuento' in table 'RptRepVentas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptRepVentas.DescuentoColumn) = value
            End Set
        End Property

        Public Property ImpIva() As String
            Get
                Try
                    Return CType(Me(Me.tableRptRepVentas.ImpIvaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImpIva' in table 'RptRepVentas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptRepVentas.ImpIvaColumn) = value
            End Set
        End Property

        Public Property Importe() As String
            Get
                Try
                    Return CType(Me(Me.tableRptRepVentas.ImporteColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Importe' in table 'RptRepVentas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptRepVentas.ImporteColumn) = value
            End Set
        End Property

        Public Property Moneda() As String
            Get
                Try
                    Return CType(Me(Me.tableRptRepVentas.MonedaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Moneda' in table 'RptRepVentas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptRepVentas.MonedaColumn) = value
            End Set
        End Property

        Public Property TC() As String
            Get
                Try
                    Return CType(Me(Me.tableRptRepVentas.TCColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TC' in table 'RptRepVentas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptRepVentas.TCColumn) = value
            End Set
        End Property

        Public Property TipoPago() As String
            Get
                Try
                    Return CType(Me(Me.tableRptRepVentas.TipoPagoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TipoPago' in table 'RptRepVentas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptRepVentas.TipoPagoColumn) = value
            End Set
        End Property

        Public Property Articulo() As String
            Get
                Try
                    Return CType(Me(Me.tableRptRepVentas.ArticuloColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Articulo' in table 'RptRepVentas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptRepVentas.ArticuloColumn) = value
            End Set
        End Property

        Public Property Descripcion() As String
            Get
                Try
                    Return CType(Me(Me.tableRptRepVentas.DescripcionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Descripcion' in table 'RptRepVentas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptRepVentas.DescripcionColumn) = value
            End Set
        End Property

        Public Property UnidadVta() As String
            Get
                Try
                    Return CType(Me(Me.tableRptRepVentas.UnidadVtaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UnidadVta' in table 'RptRepVentas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRptRepVentas.UnidadVtaColumn) = value
            End Set
        End Property

    End Class

End Class
