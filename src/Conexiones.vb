Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.IO
Imports OfficeOpenXml
Imports QRCoder

''' <summary>
''' The program's access to its SQL Server database: the shared connection and the stored
''' procedures and lookups that the forms call.
''' </summary>
Public Module Conexiones

    Private ReadOnly Conexion As New SqlConnection

    ''' <summary>The program's one shared connection, opened at start; opened again once the start
    ''' has run when a caller closed or disposed it (some callers dispose it before use).</summary>
    Public Function Glb_cnnServer() As SqlConnection
        If Conexion.State = ConnectionState.Closed AndAlso Glb_ConStr <> "" Then AbrirConexion()
        Return Conexion
    End Function

    ''' <summary>Opens the shared connection with the connection string of My.Settings.</summary>
    Public Sub AbrirConexion()
        If Conexion.State <> ConnectionState.Closed Then Conexion.Close()
        Conexion.ConnectionString = My.Settings.ConexionBD
        Conexion.Open()
    End Sub

#Region "Rellenado de combos y listas"

    ''' <summary>
    ''' Fills a ComboBox from a query: ValueMember is the first column, DisplayMember the second.
    ''' With bTodos a first row (0, "TODAS") is added, the row that callers test with
    ''' SelectedValue = 0.
    ''' </summary>
    Private Sub RellenarCbo(ByVal Cbo As ComboBox, ByVal Sql As String, ByVal bTodos As Boolean, ByVal ParamArray Parametros() As SqlParameter)
        RellenarCbo(Cbo, Sql, bTodos, "TODAS", Parametros)
    End Sub

    ''' <summary>As RellenarCbo, with the text of the row that stands for all.</summary>
    Friend Sub RellenarCbo(ByVal Cbo As ComboBox, ByVal Sql As String, ByVal bTodos As Boolean, ByVal TextoTodos As String, ByVal ParamArray Parametros() As SqlParameter)
        Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddRange(Parametros)
        Dim dt As New DataTable
        Using da As New SqlDataAdapter(cmd)
            da.Fill(dt)
        End Using
        If bTodos Then
            Dim dr As DataRow = dt.NewRow
            dr(0) = 0
            dr(1) = TextoTodos
            dt.Rows.InsertAt(dr, 0)
        End If
        Cbo.DataSource = Nothing
        Cbo.ValueMember = dt.Columns(0).ColumnName
        Cbo.DisplayMember = dt.Columns(1).ColumnName
        Cbo.DataSource = dt
        ' A combo not yet on a form has no items bound until it is placed there.
        If Cbo.Items.Count > 0 Then Cbo.SelectedIndex = 0
        ' Under Mono SelectedValue finds a row by Equals, so the number 0 with which the forms pick
        ' the row for all finds no text key "0" (.NET converts it to the key's type): a pick that
        ' finds no row leaves the row for all.
        RemoveHandler Cbo.SelectedIndexChanged, AddressOf VuelveATodos
        If bTodos Then AddHandler Cbo.SelectedIndexChanged, AddressOf VuelveATodos
        ' .NET keeps the picked row of a combo on a hidden panel whose text is emptied, and shows
        ' its text, and a shown combo whose text is emptied keeps no row picked; Mono leaves the
        ' text empty and the row picked, so picking that row again (the customer's country) showed
        ' nothing and the checks that read the hidden combo's text (País) found none.
        RemoveHandler Cbo.TextChanged, AddressOf SinTextoSinFila
        AddHandler Cbo.TextChanged, AddressOf SinTextoSinFila
    End Sub

    Private Sub VuelveATodos(ByVal sender As Object, ByVal e As EventArgs)
        Dim Cbo As ComboBox = CType(sender, ComboBox)
        If Cbo.SelectedIndex = -1 AndAlso Cbo.Items.Count > 0 Then Cbo.SelectedIndex = 0
    End Sub

    Private Sub MuestraFila(ByVal sender As Object, ByVal e As EventArgs)
        Dim Cbo As ComboBox = CType(sender, ComboBox)
        If Cbo.SelectedIndex >= 0 Then Cbo.Text = Cbo.GetItemText(Cbo.SelectedItem)
    End Sub

    Private Sub SinTextoSinFila(ByVal sender As Object, ByVal e As EventArgs)
        Dim Cbo As ComboBox = CType(sender, ComboBox)
        If Cbo.DropDownStyle <> ComboBoxStyle.DropDownList AndAlso Cbo.Text = "" Then
            If Not Cbo.IsHandleCreated Then
                MuestraFila(sender, e)
            Else
                ' Mono's list goes back to its first row when the picked one is dropped: dropped again.
                Cbo.SelectedIndex = -1
                Cbo.SelectedIndex = -1
            End If
        End If
    End Sub

    Private Function Param(ByVal Nombre As String, ByVal Valor As Object) As SqlParameter
        Return New SqlParameter(Nombre, If(Valor Is Nothing, DBNull.Value, Valor))
    End Function

    ''' <summary>The company's branches of the given kinds (comma list of Sucursales.tipo; all when
    ''' empty). Shows Id_Sucursal, the key that the forms read from Text.</summary>
    Public Sub pubRellenarCboSucursales(ByVal Cbo As ComboBox, ByVal bTodas As Boolean, Optional ByVal Tipos As Object = "")
        ' The kinds come as a comma list or as an array of them ({"RENNOVIA"}); elements of the
        ' array that are not text name no kind.
        Dim TiposSucursal As String = If(TypeOf Tipos Is Array, String.Join(",", CType(Tipos, Array).OfType(Of String)), If(Tipos, "").ToString)
        Dim Sql As String = "Select Id, RTrim(Id_Sucursal) As Id_Sucursal From Sucursales Where Id_Empresa = @Id_Empresa"
        If Trim(TiposSucursal) <> "" Then
            Sql &= " And ',' + @Tipos + ',' Like '%,' + RTrim(Tipo) + ',%'"
        End If
        Sql &= " Order By Id_Sucursal"
        RellenarCbo(Cbo, Sql, bTodas, Param("@Id_Empresa", Glb_Id_Empresa), Param("@Tipos", Replace(Replace(Trim(TiposSucursal), "'", ""), " ", "")))
    End Sub

    ''' <summary>The company list (Gob_empresas); shows Id_Empresa, which its callers read from Text
    ''' and look for by text.</summary>
    Public Sub pubRellenarCboEmpresas(ByVal Cbo As ComboBox, ByVal bTodas As Boolean)
        RellenarCbo(Cbo, "Select RTrim(Id_Empresa) As Id_Empresa, RTrim(Id_Empresa) As Empresa From Gob_empresas Order By Empresa", bTodas)
    End Sub

    Public Sub CargaEmpresas(ByVal Cbo As ComboBox, ByVal bTodas As Boolean)
        pubRellenarCboEmpresas(Cbo, bTodas)
    End Sub

    ''' <summary>
    ''' The sellers (Vendedores) of the company; for a client, those related to it in
    ''' CLI_Rel_Suc_Ven_Cli, and for a branch, those related to that branch.
    ''' </summary>
    Public Sub pubRellenarCboVendedores(ByVal Cbo As ComboBox, ByVal bTodos As Boolean, Optional ByVal Cliente As String = "", Optional ByVal Sucursal As String = "")
        Dim Sql As String = "Select RTrim(V.Id_Vendedor) As Id_Vendedor, RTrim(V.Nombre) As Nombre From Vendedores V Where V.Id_Empresa = @Id_Empresa"
        If Trim(Cliente) <> "" Or Trim(Sucursal) <> "" Then
            Sql &= " And V.Id_Vendedor In (Select R.Id_Vendedor From CLI_Rel_Suc_Ven_Cli R Where R.Id_Empresa = V.Id_Empresa"
            If Trim(Cliente) <> "" Then Sql &= " And R.Id_Cliente = @Id_Cliente"
            If Trim(Sucursal) <> "" Then Sql &= " And R.Id_Sucursal = @Id_Sucursal"
            Sql &= ")"
        End If
        Sql &= " Order By V.Nombre"
        ' The sellers' forms look for the row of all sellers as TODOS.
        RellenarCbo(Cbo, Sql, bTodos, "TODOS", Param("@Id_Empresa", Glb_Id_Empresa), Param("@Id_Cliente", Trim(Cliente)), Param("@Id_Sucursal", Trim(Sucursal)))
    End Sub

    ''' <summary>The price lists (VtasListasPrecios); the first row, SELECCIONAR, is no list.</summary>
    Public Sub PubRellenarListaPrecios(ByVal Cbo As ComboBox, ByVal bTodas As Boolean)
        RellenarCbo(Cbo, "Select Id, RTrim(Descripcion) As Descripcion From VtasListasPrecios Order By Id", bTodas, "SELECCIONAR")
    End Sub

    ''' <summary>
    ''' Fills a combo from any table: Tabla, its value and text columns. bTodos adds the (0, TODAS)
    ''' row; bOrdenado orders by the text.
    ''' </summary>
    Public Sub pubRellenarCbos(ByVal Cbo As ComboBox, ByVal Tabla As String, ByVal CampoValor As String, ByVal CampoTexto As String, ByVal bTodos As Boolean, ByVal bOrdenado As Boolean)
        Dim b As New SqlCommandBuilder
        Dim Sql As String = "Select " & b.QuoteIdentifier(CampoValor) & ", RTrim(" & b.QuoteIdentifier(CampoTexto) & ") As " & b.QuoteIdentifier(CampoTexto) &
                            " From " & b.QuoteIdentifier(Tabla)
        If bOrdenado Then Sql &= " Order By 2"
        RellenarCbo(Cbo, Sql, bTodos)
    End Sub

    ''' <summary>Rows of the generic catalogue XmlTablas of one table: Valor and Descripcion.</summary>
    Private Sub RellenarCboXmlTablas(ByVal Cbo As ComboBox, ByVal Tabla As String, ByVal bTodos As Boolean)
        RellenarCbo(Cbo, "Select RTrim(Valor) As Valor, RTrim(Descripcion) As Descripcion From XmlTablas Where Tabla = @Tabla Order By Valor", bTodos, Param("@Tabla", Tabla))
    End Sub

    ''' <summary>Credit terms (XmlTablas PLAZOS); Valor is the number of days, which the combo
    ''' shows: its callers set and read the term as its days.</summary>
    Public Sub pubRellenarCboPlazos(ByVal Cbo As ComboBox, ByVal Filtro As String)
        Dim Sql As String = "Select RTrim(Valor) As Valor, RTrim(Valor) As Dias From XmlTablas Where Tabla = 'PLAZOS'"
        If Trim(Filtro) <> "" Then Sql &= " And Valor = @Filtro"
        RellenarCbo(Cbo, Sql & " Order By Valor", False, Param("@Filtro", Trim(Filtro)))
    End Sub

    ''' <summary>Import freight kinds (XmlTablas TIPO_FLETE_IMPORTACION).</summary>
    Public Sub pubRellenarCboTipoFleteImportacion(ByVal Cbo As ComboBox)
        RellenarCboXmlTablas(Cbo, "TIPO_FLETE_IMPORTACION", False)
    End Sub

    ''' <summary>Payment methods of the treasury (XmlTablas METODO_PAGO); Filtro keeps one kind.</summary>
    Public Sub pubRellenarCboMetodoPago(ByVal Cbo As ComboBox, ByVal Filtro As String)
        Dim Sql As String = "Select RTrim(Valor) As Valor, RTrim(Descripcion) As Descripcion From XmlTablas Where Tabla = 'METODO_PAGO'"
        If Trim(Filtro) <> "" Then Sql &= " And Descripcion Like '%' + @Filtro + '%'"
        RellenarCbo(Cbo, Sql & " Order By Valor", False, Param("@Filtro", Trim(Filtro)))
    End Sub

    ''' <summary>Withholding rates (sat.c_TasaOCuota, retentions of IVA), shown as the percentage
    ''' that their callers read from the text; none is picked, as a note has no withholding until
    ''' the user picks one.</summary>
    Public Sub pubRellenarCboRetenciones(ByVal Cbo As ComboBox)
        RellenarCbo(Cbo, "Select ValorMaximo, Cast(ValorMaximo * 100 As Float) As Tasa From sat.c_TasaOCuota Where Retencion = 'Sí' And Impuesto = 'IVA' Order By ValorMaximo", False)
        Cbo.SelectedIndex = -1
    End Sub

    ''' <summary>The company's rebates (RbtRebates).</summary>
    Public Sub pubRellenarCboRebates(ByVal Cbo As ComboBox)
        RellenarCbo(Cbo, "Select RTrim(NumeroContrato) As NumeroContrato, RTrim(NumeroContrato) + ' ' + RTrim(Coalesce(NombreContrato,'')) As NombreContrato From RbtRebates Where Id_Empresa = @Id_Empresa Order By NumeroContrato", False, Param("@Id_Empresa", Glb_Id_Empresa))
    End Sub

    ''' <summary>
    ''' The company's document types (CLI_TipoDoctos) of the given SAT comprobante kinds and of the
    ''' given CveTipoDocto; both are lists of quoted values such as "'I','E'".
    ''' </summary>
    Public Sub pubRellenarCboTipoDocto(ByVal Cbo As ComboBox, ByVal Empresa As String, ByVal TiposComprobante As String, ByVal CveTipoDoctos As String)
        Dim Sql As String = "Select RTrim(Tipo) As Tipo, RTrim(Tipo) + ' ' + RTrim(Coalesce(SubTipo,'')) As Descripcion From CLI_TipoDoctos Where Id_Empresa = @Id_Empresa"
        If Trim(TiposComprobante) <> "" Then Sql &= " And ',' + @Tipos + ',' Like '%,' + RTrim(c_TipoComprobante) + ',%'"
        If Trim(CveTipoDoctos) <> "" Then Sql &= " And ',' + @Cves + ',' Like '%,' + RTrim(CveTipoDocto) + ',%'"
        RellenarCbo(Cbo, Sql & " Order By Tipo", False, Param("@Id_Empresa", Empresa),
                    Param("@Tipos", Replace(Replace(TiposComprobante, "'", ""), " ", "")),
                    Param("@Cves", Replace(Replace(CveTipoDoctos, "'", ""), " ", "")))
    End Sub

    ''' <summary>Delivery drivers (Nom_Empleados of the delivery area), of a branch when given; the
    ''' key as text, which its callers compare with "0" and "TODOS".</summary>
    Public Sub pubRellenarCboRepartidores(ByVal Cbo As ComboBox, ByVal bTodos As Boolean, ByVal Sucursal As String)
        Dim Sql As String = "Select RTrim(Id_Empleado) As Id_Empleado, RTrim(Nombre) As Nombre From Nom_Empleados Where Id_Empresa = @Id_Empresa And Puesto Like '%REPART%'"
        If Trim(Sucursal) <> "" Then Sql &= " And Id_Sucursal = @Id_Sucursal"
        RellenarCbo(Cbo, Sql & " Order By Nombre", bTodos, Param("@Id_Empresa", Glb_Id_Empresa), Param("@Id_Sucursal", Trim(Sucursal)))
    End Sub

    ''' <summary>Workshop employees (Nom_Empleados) of the given position, such as "Mecanico".</summary>
    Public Sub CargaEmpleadosTaller(ByVal Cbo As ComboBox, ByVal bTodos As Boolean, ByVal Puesto As String)
        RellenarCbo(Cbo, "Select Id_Empleado, RTrim(Nombre) As Nombre From Nom_Empleados Where Id_Empresa = @Id_Empresa And Puesto Like '%' + @Puesto + '%' Order By Nombre",
                    bTodos, Param("@Id_Empresa", Glb_Id_Empresa), Param("@Puesto", Trim(Puesto)))
    End Sub

    ''' <summary>The banks (Bancos) by Id_Banco, the key that their callers store from Text and pick
    ''' again with SelectedValue.</summary>
    Public Sub CargarBancos(ByVal Cbo As ComboBox)
        RellenarCbo(Cbo, "Select RTrim(Id_Banco) As Id, RTrim(Id_Banco) As Id_Banco From Bancos Order By Id_Banco", False)
    End Sub

    ''' <summary>The company's bank accounts (CtaBancos), of one bank when given.</summary>
    Public Sub CargarCuentaBancarias(ByVal Cbo As ComboBox, ByVal Empresa As String, ByVal Banco As String, ByVal bTodas As Boolean)
        Dim Sql As String = "Select Id_Cuenta, RTrim(Cuenta) As Cuenta From CtaBancos Where Id_Empresa = @Id_Empresa"
        If Trim(Banco) <> "" Then Sql &= " And Id_Banco = @Id_Banco"
        RellenarCbo(Cbo, Sql & " Order By Cuenta", bTodas, Param("@Id_Empresa", Empresa), Param("@Id_Banco", Trim(Banco)))
    End Sub

    ''' <summary>The states of a country (CPostales).</summary>
    Public Sub pubRellenarCboEstados(ByVal Cbo As ComboBox, ByVal PaisSel As Object, ByVal bTodos As Boolean)
        RellenarCbo(Cbo, "Select Distinct RTrim(d_estado) As Id, RTrim(d_estado) As Estado From CPostales Where d_pais = @Pais Order By 2", bTodos, Param("@Pais", If(PaisSel Is Nothing, "", PaisSel.ToString)))
    End Sub

    ''' <summary>The towns of a state (CPostales).</summary>
    Public Sub pubRellenarCboCiudades(ByVal Cbo As ComboBox, ByVal PaisSel As Object, ByVal Estado As String, ByVal bTodos As Boolean)
        RellenarCbo(Cbo, "Select Distinct RTrim(d_mnpio) As Id, RTrim(d_mnpio) As Ciudad From CPostales Where d_pais = @Pais And d_estado = @Estado Order By 2", bTodos,
                    Param("@Pais", If(PaisSel Is Nothing, "", PaisSel.ToString)), Param("@Estado", Trim(Estado)))
    End Sub

    ''' <summary>The settlement kinds of the postal codes (CPostales.d_tipo_asenta).</summary>
    Public Sub pubRellenarCboTipoAsenta(ByVal Cbo As ComboBox, ByVal bTodos As Boolean)
        RellenarCbo(Cbo, "Select Distinct RTrim(d_tipo_asenta) As Id, RTrim(d_tipo_asenta) As TipoAsenta From CPostales Order By 2", bTodos)
    End Sub

    ''' <summary>A client's contacts (ClientesLlamadas keep them by name and mail).</summary>
    Public Sub pubRellenarCboContactosxCliente(ByVal Cbo As ComboBox, ByVal Cliente As String)
        RellenarCbo(Cbo, "Select Distinct RTrim(Contacto) As Id, RTrim(Contacto) As Contacto From ClientesLlamadas Where Id_Empresa = @Id_Empresa And Id_Cliente = @Id_Cliente Order By 2", False,
                    Param("@Id_Empresa", Glb_Id_Empresa), Param("@Id_Cliente", Trim(Cliente)))
    End Sub

    ''' <summary>Segments (Tipo 1) or channels (Tipo 2) of the clients, from XmlTablas.</summary>
    Public Sub pubRellenarSegCanlcmb(ByVal Cbo As ComboBox, ByVal Tipo As Integer, ByVal iTodos As Integer)
        RellenarCboXmlTablas(Cbo, If(Tipo = 1, "SEGMENTO", "CANAL"), iTodos <> 0)
    End Sub

    ''' <summary>Fills a ListBox with the segments or channels (XmlTablas SEGMENTO / CANAL) as
    ''' "valor descripcion" items; bLimpiar clears it first.</summary>
    Public Sub pubRellenarSegmentosCanalaes(ByVal Lista As ListBox, ByVal Tabla As String, ByVal bLimpiar As Boolean)
        If bLimpiar Then Lista.Items.Clear()
        Dim cmd As New SqlCommand("Select RTrim(Valor) As Valor, RTrim(Descripcion) As Descripcion From XmlTablas Where Tabla = @Tabla Order By Valor", Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Tabla", Tabla)
        Using dr As SqlDataReader = cmd.ExecuteReader()
            While dr.Read()
                Lista.Items.Add(dr("Valor").ToString & " " & dr("Descripcion").ToString)
            End While
        End Using
    End Sub

    ''' <summary>Fills a ListBox with the regions (Gob_Regiones) as "07 NORTE" items.</summary>
    Public Sub RellenarListaRegiones(ByVal Lista As ListBox, Optional ByVal Transaccion As SqlTransaction = Nothing)
        Lista.Items.Clear()
        Dim cmd As New SqlCommand("Select RTrim(Id_Region) As Id_Region, RTrim(Region) As Region From Gob_Regiones Order By Id_Region", Glb_cnnServer, Transaccion)
        Using dr As SqlDataReader = cmd.ExecuteReader()
            While dr.Read()
                Lista.Items.Add(Right("0" & dr("Id_Region").ToString, 2) & " " & dr("Region").ToString)
            End While
        End Using
    End Sub

    ''' <summary>Fills a ListBox with the zones (Gob_Zonas) of the regions in dtRegiones (column
    ''' "valor"); all zones when it has no rows.</summary>
    Public Sub RellenarListaZonas(ByVal Lista As ListBox, ByVal dtRegiones As DataTable, Optional ByVal Transaccion As SqlTransaction = Nothing)
        Lista.Items.Clear()
        Dim cmd As New SqlCommand("", Glb_cnnServer, Transaccion)
        Dim Sql As String = "Select RTrim(Id_Zona) As Id_Zona, RTrim(Zona) As Zona From Gob_Zonas"
        Sql &= FiltroValores(cmd, dtRegiones, "Id_Region", "@R")
        cmd.CommandText = Sql & " Order By Id_Zona"
        Using dr As SqlDataReader = cmd.ExecuteReader()
            While dr.Read()
                Lista.Items.Add(Right("0" & dr("Id_Zona").ToString, 2) & " " & dr("Zona").ToString)
            End While
        End Using
    End Sub

    ''' <summary>Fills a ListBox with the company's branches (Sucursales) of the zones in dtZonas
    ''' (column "valor"); all branches when it has no rows.</summary>
    Public Sub RellenarListaSucursales(ByVal Lista As ListBox, ByVal dtZonas As DataTable, Optional ByVal Transaccion As SqlTransaction = Nothing)
        Lista.Items.Clear()
        Dim cmd As New SqlCommand("", Glb_cnnServer, Transaccion)
        Dim Sql As String = "Select RTrim(Id_Sucursal) As Id_Sucursal From Sucursales Where Id_Empresa = @Id_Empresa"
        Dim f As String = FiltroValores(cmd, dtZonas, "Id_Zona", "@Z")
        If f <> "" Then Sql &= " And " & f.Substring(" Where ".Length)
        cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa)
        cmd.CommandText = Sql & " Order By Id_Sucursal"
        Using dr As SqlDataReader = cmd.ExecuteReader()
            While dr.Read()
                Lista.Items.Add(dr("Id_Sucursal").ToString)
            End While
        End Using
    End Sub

    ''' <summary>" Where Campo In (@p0, @p1 ...)" for the "valor" rows of dt, adding the parameters.</summary>
    Private Function FiltroValores(ByVal cmd As SqlCommand, ByVal dt As DataTable, ByVal Campo As String, ByVal Prefijo As String) As String
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return ""
        Dim nombres As New List(Of String)
        For i As Integer = 0 To dt.Rows.Count - 1
            nombres.Add(Prefijo & i)
            cmd.Parameters.AddWithValue(Prefijo & i, dt.Rows(i)("valor").ToString.Trim)
        Next
        Return " Where " & Campo & " In (" & String.Join(",", nombres) & ")"
    End Function

    ''' <summary>The key (Sucursales.Clave) of one of the company's branches.</summary>
    Public Function pubTraerClaveSucursal(ByVal Sucursal As String) As String
        Dim cmd As New SqlCommand("Select Coalesce(RTrim(Clave),'') From Sucursales Where Id_Empresa = @Id_Empresa And Id_Sucursal = @Id_Sucursal", Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa)
        cmd.Parameters.AddWithValue("@Id_Sucursal", Trim(Sucursal))
        Dim r As Object = cmd.ExecuteScalar()
        Return If(r Is Nothing OrElse IsDBNull(r), "", r.ToString)
    End Function

    ''' <summary>Sets Glb_Sucursal_Frontera from the branch's border flag (Sucursales.Frontera).</summary>
    Public Sub EsFrontera(ByVal Empresa As String, ByVal Sucursal As String)
        Dim cmd As New SqlCommand("Select Coalesce(Frontera,0) From Sucursales Where Id_Empresa = @Id_Empresa And Id_Sucursal = @Id_Sucursal", Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Empresa", Trim(Empresa))
        cmd.Parameters.AddWithValue("@Id_Sucursal", Trim(Sucursal))
        Dim r As Object = cmd.ExecuteScalar()
        Glb_Sucursal_Frontera = Not (r Is Nothing OrElse IsDBNull(r)) AndAlso CBool(r)
    End Sub

    ''' <summary>
    ''' True when the user has the permission: a row of XmlParametros of the user whose Parametro
    ''' is the permission and whose Valor is SI.
    ''' </summary>
    Public Function ChecaPermisoDeUsuario(ByVal Usuario As String, ByVal Permiso As String) As Boolean
        Dim cmd As New SqlCommand("Select Count(*) From XmlParametros Where Id_Usuario = @Id_Usuario And Parametro = @Parametro And Upper(RTrim(Valor)) = 'SI'", Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Usuario", Trim(Usuario))
        cmd.Parameters.AddWithValue("@Parametro", Trim(Permiso))
        Return CInt(cmd.ExecuteScalar()) > 0
    End Function

    ''' <summary>
    ''' The kind of one of the company's branches (Sucursales.Tipo) as a number; 1 is the
    ''' workshop branch, where inventory articles come only from the workshop orders.
    ''' </summary>
    Public Function TipoSucursal(ByVal Empresa As String, ByVal Sucursal As String) As Integer
        Dim cmd As New SqlCommand("Select Tipo From Sucursales Where Id_Empresa = @Id_Empresa And Id_Sucursal = @Id_Sucursal", Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Empresa", Trim(Empresa))
        cmd.Parameters.AddWithValue("@Id_Sucursal", Trim(Sucursal))
        Dim r As Object = cmd.ExecuteScalar()
        Return If(r Is Nothing OrElse IsDBNull(r), 0, CInt(Val(r.ToString)))
    End Function

    ''' <summary>
    ''' What the branch can still sell of an article: its stock in existencias (the branch's store
    ''' through Gob_Rel_DirEmpSuc) less what workshop orders in Captura (COTIZACION, ACOND,
    ''' TALLER) and quotations still in CAPTURA hold, as the detail grids of the sales forms
    ''' compute Disponible. It may be negative.
    ''' </summary>
    Public Function ValidaDisponibilidad_Articulo(ByVal Empresa As String, ByVal Sucursal As String, ByVal Articulo As String) As Decimal
        Dim Sql As String = "Select Coalesce((Select Sum(e.existencia) From existencias e Inner Join Gob_Rel_DirEmpSuc s On e.id_empresa = s.id_empresa And e.tienda = s.clave" &
                            " Where e.id_empresa = @Id_Empresa And s.id_sucursal = @Id_Sucursal And e.articulo = @Articulo),0)" &
                            " - Coalesce((Select Sum(d.Pedida) From pedidosTallerdet d Inner Join pedidosTaller p On d.pedido = p.pedido" &
                            " Where p.tipo In ('COTIZACION','ACOND','TALLER') And p.estatus = 'Captura' And d.Articulo = @Articulo And p.id_empresa = @Id_Empresa And p.id_sucursal = @Id_Sucursal),0)" &
                            " - Coalesce((Select Sum(d.Cantidad) From FacturasDet d Inner Join Facturas F On F.movimiento = d.movimiento" &
                            " Where F.tipodocto = 'COTIZACION' And F.estatus = 'CAPTURA' And d.Articulo = @Articulo And F.id_empresa = @Id_Empresa And F.id_sucursal = @Id_Sucursal),0)"
        Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Empresa", Trim(Empresa))
        cmd.Parameters.AddWithValue("@Id_Sucursal", Trim(Sucursal))
        cmd.Parameters.AddWithValue("@Articulo", Trim(Articulo))
        Dim r As Object = cmd.ExecuteScalar()
        Return If(r Is Nothing OrElse IsDBNull(r), 0D, CDec(r))
    End Function

    ''' <summary>
    ''' A system parameter of the company (table Gob_Parametros): its value for the keys given
    ''' (the account "0008" of CONCILIACION_FORZADA ...), "" when it is not set. An empty Modulo
    ''' matches any.
    ''' </summary>
    Public Function PubParametro(ByVal Parametro As String, ByVal Transaccion As SqlTransaction, ByVal Llave1 As String, ByVal Llave2 As String, ByVal Llave3 As String, ByVal Modulo As String) As String
        Dim cmd As New SqlCommand("Select RTrim(Valor) From Gob_Parametros Where Id_Empresa = @Id_Empresa And Parametro = @Parametro" &
                                  " And Llave1 = @Llave1 And Llave2 = @Llave2 And Llave3 = @Llave3 And (@Modulo = '' Or Modulo = @Modulo)", Glb_cnnServer, Transaccion)
        cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa)
        cmd.Parameters.AddWithValue("@Parametro", Trim(Parametro))
        cmd.Parameters.AddWithValue("@Llave1", Trim(Llave1))
        cmd.Parameters.AddWithValue("@Llave2", Trim(Llave2))
        cmd.Parameters.AddWithValue("@Llave3", Trim(Llave3))
        cmd.Parameters.AddWithValue("@Modulo", Trim(Modulo))
        Dim r As Object = cmd.ExecuteScalar()
        Return If(r Is Nothing OrElse IsDBNull(r), "", r.ToString)
    End Function

    ''' <summary>The name (NombresUsuarioWeb.nombre) of the user of that id; "" when none.</summary>
    Public Function PubTraer_Usuario_de_Id(ByVal Id_Usuario As Object) As String
        Dim cmd As New SqlCommand("Select RTrim(nombre) From NombresUsuarioWeb Where id = @id", Glb_cnnServer)
        cmd.Parameters.AddWithValue("@id", If(Id_Usuario, ""))
        Dim r As Object = cmd.ExecuteScalar()
        Return If(r Is Nothing OrElse IsDBNull(r), "", r.ToString)
    End Function

    ''' <summary>The company's petty-cash accounts (PagoSolcitudesGastosCajaChica): the account,
    ''' which the expense request charges, is the value and its name the text.</summary>
    Public Sub PubRellenaCajaChica(ByVal Cbo As ComboBox)
        RellenarCbo(Cbo, "Select RTrim(Id_Cuenta) As Id_Cuenta, RTrim(Nombre) As Nombre From PagoSolcitudesGastosCajaChica Where Id_Empresa = @Id_Empresa Order By Nombre",
                    False, Param("@Id_Empresa", Glb_Id_Empresa))
    End Sub

    ''' <summary>
    ''' True when the collection movement (CLI_EdoCta) is dated in a month before the current
    ''' one, so that its cancellation goes through the previous-period (_PP) procedure.
    ''' </summary>
    Public Function EsCancelacionMesAnterior(ByVal Movimiento As String) As Boolean
        Dim cmd As New SqlCommand("Select Fecha From CLI_EdoCta Where Id_Empresa = @Id_Empresa And Cve_Documento = @Movimiento", Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa)
        cmd.Parameters.AddWithValue("@Movimiento", Trim(Movimiento))
        Dim r As Object = cmd.ExecuteScalar()
        If r Is Nothing OrElse IsDBNull(r) Then Return False
        Dim Fecha As Date = CDate(r)
        Return Fecha.Year * 12 + Fecha.Month < Today.Year * 12 + Today.Month
    End Function

    ''' <summary>
    ''' Deletes book movements (TesMovLibros) of the account, each row first copied into
    ''' tesmovlibros_eliminados with the user, the machine and the time. All or nothing: on an
    ''' error nothing is deleted, ErrorEliminar says why and the result is False.
    ''' </summary>
    Public Function EliminaMovtosLibrosConRespaldo(ByVal Movimientos As List(Of String), ByVal Id_Cuenta As Object, ByRef Borrados As Integer, ByRef ErrorEliminar As String) As Boolean
        Borrados = 0
        ErrorEliminar = ""
        Dim Transaccion As SqlTransaction = Glb_cnnServer.BeginTransaction()
        Try
            For Each Movimiento As String In Movimientos
                Dim Condicion As String = " From TesMovLibros Where Id_Empresa = @Id_Empresa And Id_Cuenta = @Id_Cuenta And Movimiento = @Movimiento"
                Dim cmd As New SqlCommand("Insert Into tesmovlibros_eliminados Select *, @Usuario, @Equipo, GetDate()" & Condicion & "; Delete" & Condicion & "; Select @@RowCount", Glb_cnnServer, Transaccion)
                cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa)
                cmd.Parameters.AddWithValue("@Id_Cuenta", Id_Cuenta)
                cmd.Parameters.AddWithValue("@Movimiento", Trim(Movimiento))
                cmd.Parameters.AddWithValue("@Usuario", Glb_Usuario)
                cmd.Parameters.AddWithValue("@Equipo", Environment.MachineName)
                Borrados += CInt(Val(If(cmd.ExecuteScalar(), 0).ToString))
            Next
            Transaccion.Commit()
            Return True
        Catch ex As Exception
            Transaccion.Rollback()
            Borrados = 0
            ErrorEliminar = ex.Message
            Return False
        End Try
    End Function

#End Region

#Region "Reportes"

    ''' <summary>
    ''' The report queries below return text that their caller runs with no parameters: their values
    ''' are handed to the session first, as parameters, and the text reads them with SESSION_CONTEXT.
    ''' </summary>
    Private Sub ValoresDeSesion(ParamArray ClavesYValores() As Object)
        Dim Cmd As New SqlCommand("", Glb_cnnServer)
        For i = 0 To ClavesYValores.Length - 1 Step 2
            Cmd.CommandText &= "EXEC sp_set_session_context @Clave" & i & ", @Valor" & i & "; "
            Cmd.Parameters.AddWithValue("@Clave" & i, ClavesYValores(i))
            Cmd.Parameters.AddWithValue("@Valor" & i, ClavesYValores(i + 1))
        Next
        Cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>The query of the client's header on the account statement report: id_cliente, nombre and rfc.</summary>
    Public Function EstableceSqlReporteDatosCliente(ByVal Cliente As String, ByVal Empresa As String, ByVal Moneda As String) As String
        ValoresDeSesion("Cliente", Trim(Cliente))
        Return "Select RTrim(C.Id_Cliente) As id_cliente, RTrim(C.Nombre) As nombre, RTrim(C.Rfc) As rfc From Clientes C Where C.Id_Cliente = Cast(SESSION_CONTEXT(N'Cliente') As nvarchar(20))"
    End Function

    ''' <summary>
    ''' The detail query of the account statement report: the client's documents and movements
    ''' (CLI_EdoCta, REVOCADO and ACTUALIZAD) with the statement screen's filters: dates (not with
    ''' Historial), branch (not for TODAS), DOCUMENTO or MOVIMIENTO, currency; in date order.
    ''' </summary>
    Public Function EstableceSqlReporteEdoCtaCtbDetalle(ByVal Empresa As String, ByVal Cliente As String, ByVal FechaIni As String, ByVal FechaFin As String, ByVal TipoaMostrar As String, ByVal Sucursal As String, ByVal Moneda As String, ByVal Historial As Boolean) As String
        ValoresDeSesion("Empresa", Trim(Empresa), "Cliente", Trim(Cliente), "FechaIni", CDate(FechaIni), "FechaFin", CDate(FechaFin), "Sucursal", Trim(Sucursal), "Moneda", Trim(Moneda))
        Dim Sql As String = "Select Cta.Fecha, Coalesce(Cta.numero,'') As Folio, Coalesce(Cta.Referencia,'') As Referencia, Coalesce(Cta.Concepto,'') As Concepto," &
                            " Coalesce(Cta.Cargo,0) As Cargo, Coalesce(Cta.Abono,0) As Abono, Cta.tipodoc As TipoDocto, Cta.id_sucursal" &
                            " From CLI_EdoCta Cta Where Cta.sEstatus In ('REVOCADO','ACTUALIZAD')" &
                            " And Cta.Id_Empresa = Cast(SESSION_CONTEXT(N'Empresa') As nvarchar(20)) And Cta.Id_Cliente = Cast(SESSION_CONTEXT(N'Cliente') As nvarchar(20))"
        If Not Historial Then
            Sql &= " And Cta.Fecha >= Cast(SESSION_CONTEXT(N'FechaIni') As date) And Cta.Fecha < DateAdd(Day, 1, Cast(SESSION_CONTEXT(N'FechaFin') As date))"
        End If
        If Trim(Sucursal) <> "" And UCase(Trim(Sucursal)) <> "TODAS" Then Sql &= " And Cta.Id_Sucursal = Cast(SESSION_CONTEXT(N'Sucursal') As nvarchar(20))"
        If UCase(Trim(TipoaMostrar)) = "DOCUMENTO" Then
            Sql &= " And Cta.CveDocto = 'D'"
        ElseIf UCase(Trim(TipoaMostrar)) = "MOVIMIENTO" Then
            Sql &= " And Cta.CveDocto = 'M'"
        End If
        Sql &= " And Cta.c_Moneda = Cast(SESSION_CONTEXT(N'Moneda') As nvarchar(10))"
        Return Sql & " Order By Cta.Fecha Asc, Cta.CveDocto, Cta.Cve_Documento"
    End Function

#End Region

#Region "Fechas, números e imágenes"

    ''' <summary>
    ''' A date as the text that SQL Server reads in any language, "yyyyMMdd HH:mm:ss". Opcion 0
    ''' keeps the date's time, 1 gives the start of the day and 2 its last second.
    ''' </summary>
    Public Function Pub_FechayHora_Str(ByVal Fecha As Date, ByVal Opcion As Integer) As String
        Select Case Opcion
            Case 1
                Return Fecha.ToString("yyyyMMdd") & " 00:00:00"
            Case 2
                Return Fecha.ToString("yyyyMMdd") & " 23:59:59"
            Case Else
                Return Fecha.ToString("yyyyMMdd HH:mm:ss")
        End Select
    End Function

    ''' <summary>
    ''' The number that a formatted amount shows ("1,234.50", "$1,234.50", "-20.00"); 0 for an
    ''' empty, NULL or non-numeric value.
    ''' </summary>
    Public Function Valor(ByVal Importe As Object) As Decimal
        If Importe Is Nothing OrElse IsDBNull(Importe) Then Return 0D
        If TypeOf Importe Is Decimal OrElse TypeOf Importe Is Double OrElse TypeOf Importe Is Integer Then Return CDec(Importe)
        Dim n As Decimal
        If Decimal.TryParse(Importe.ToString.Trim, Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, n) Then Return n
        Return 0D
    End Function

    ''' <summary>A date to show: opcion 0 dd/MM/yyyy, 1 with the time as well.</summary>
    Public Function Pub_Muestra_Fecha(ByVal Fecha As Object, ByVal Opcion As Integer) As String
        If Fecha Is Nothing OrElse IsDBNull(Fecha) OrElse Not IsDate(Fecha) Then Return ""
        Dim d As Date = CDate(Fecha)
        If Opcion = 1 Then Return d.ToString("dd/MM/yyyy HH:mm:ss")
        Return d.ToString("dd/MM/yyyy")
    End Function

    ''' <summary>The Spanish name of a month, 1 = ENERO.</summary>
    Public Function NombreMes(ByVal Mes As Integer) As String
        Dim meses() As String = {"ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO", "JUNIO", "JULIO", "AGOSTO", "SEPTIEMBRE", "OCTUBRE", "NOVIEMBRE", "DICIEMBRE"}
        If Mes < 1 Or Mes > 12 Then Return ""
        Return meses(Mes - 1)
    End Function

    ''' <summary>An image as PNG bytes, for the image columns of the report data sets.</summary>
    Public Function imgToByteConverter(ByVal Imagen As Image) As Byte()
        If Imagen Is Nothing Then Return Nothing
        Using ms As New MemoryStream
            Imagen.Save(ms, ImageFormat.Png)
            Return ms.ToArray()
        End Using
    End Function

    Public Function ImageToByteArray(ByVal Imagen As Image) As Byte()
        Return imgToByteConverter(Imagen)
    End Function

    ''' <summary>Bytes of an image (a database image column) as an Image; Nothing when empty.</summary>
    Public Function ByteArrayToImage(ByVal Bytes As Object) As Image
        If Bytes Is Nothing OrElse IsDBNull(Bytes) Then Return Nothing
        Dim b() As Byte = CType(Bytes, Byte())
        If b.Length = 0 Then Return Nothing
        Using ms As New MemoryStream(b)
            Return New Bitmap(Image.FromStream(ms))
        End Using
    End Function

    ''' <summary>The QR code of a text (the CFDI verification string) as an image.</summary>
    Public Function GeneraQR(ByVal Texto As String) As Image
        Using gen As New QRCodeGenerator()
            Using datos As QRCodeData = gen.CreateQrCode(If(Texto, ""), QRCodeGenerator.ECCLevel.M)
                Dim png() As Byte = New PngByteQRCode(datos).GetGraphic(4)
                Using ms As New MemoryStream(png)
                    Return New Bitmap(Image.FromStream(ms))
                End Using
            End Using
        End Using
    End Function

    ''' <summary>
    ''' An amount in Spanish words as printed on the documents: "(UN MIL DOSCIENTOS PESOS 50/100
    ''' M.N.)"; for another currency its code takes the place of PESOS and M.N.
    ''' </summary>
    Public Function NumeroaPesos(ByVal Numero As Object, Optional ByVal Moneda As String = "MXN") As String
        Dim importe As Decimal = Math.Round(CDec(Val(Numero.ToString)), 2)
        Dim enteros As Decimal = Math.Truncate(importe)
        Dim centavos As Integer = CInt((importe - enteros) * 100)
        Dim letras As String = NumeroEnLetras(enteros)
        Dim mon As String = UCase(Trim(Moneda))
        If mon = "" Or mon = "MXN" Or mon = "MN" Or mon = "PESOS" Then
            Return "(" & letras & If(enteros = 1, " PESO ", " PESOS ") & centavos.ToString("00") & "/100 M.N.)"
        ElseIf mon = "USD" Or mon = "DLS" Then
            Return "(" & letras & If(enteros = 1, " DOLAR ", " DOLARES ") & centavos.ToString("00") & "/100 USD)"
        End If
        Return "(" & letras & " " & centavos.ToString("00") & "/100 " & mon & ")"
    End Function

    Private Function NumeroEnLetras(ByVal n As Decimal) As String
        Dim unidades() As String = {"CERO", "UN", "DOS", "TRES", "CUATRO", "CINCO", "SEIS", "SIETE", "OCHO", "NUEVE", "DIEZ",
            "ONCE", "DOCE", "TRECE", "CATORCE", "QUINCE", "DIECISEIS", "DIECISIETE", "DIECIOCHO", "DIECINUEVE", "VEINTE",
            "VEINTIUN", "VEINTIDOS", "VEINTITRES", "VEINTICUATRO", "VEINTICINCO", "VEINTISEIS", "VEINTISIETE", "VEINTIOCHO", "VEINTINUEVE"}
        Dim decenas() As String = {"", "", "", "TREINTA", "CUARENTA", "CINCUENTA", "SESENTA", "SETENTA", "OCHENTA", "NOVENTA"}
        Dim centenas() As String = {"", "CIENTO", "DOSCIENTOS", "TRESCIENTOS", "CUATROCIENTOS", "QUINIENTOS", "SEISCIENTOS", "SETECIENTOS", "OCHOCIENTOS", "NOVECIENTOS"}
        n = Math.Truncate(n)
        If n < 30 Then Return unidades(CInt(n))
        If n < 100 Then
            Dim d As Integer = CInt(Math.Truncate(n / 10)), u As Integer = CInt(n Mod 10)
            Return decenas(d) & If(u > 0, " Y " & unidades(u), "")
        End If
        If n < 1000 Then
            If n = 100 Then Return "CIEN"
            Dim c As Integer = CInt(Math.Truncate(n / 100)), r As Decimal = n Mod 100
            Return centenas(c) & If(r > 0, " " & NumeroEnLetras(r), "")
        End If
        If n < 1000000 Then
            Dim m As Decimal = Math.Truncate(n / 1000), r As Decimal = n Mod 1000
            Return If(m = 1, "UN", NumeroEnLetras(m)) & " MIL" & If(r > 0, " " & NumeroEnLetras(r), "")
        End If
        If n < 1000000000000D Then
            Dim m As Decimal = Math.Truncate(n / 1000000), r As Decimal = n Mod 1000000
            Return If(m = 1, "UN MILLON", NumeroEnLetras(m) & " MILLONES") & If(r > 0, " " & NumeroEnLetras(r), If(r = 0, " DE", ""))
        End If
        Dim b As Decimal = Math.Truncate(n / 1000000000000D), rb As Decimal = n Mod 1000000000000D
        Return If(b = 1, "UN BILLON", NumeroEnLetras(b) & " BILLONES") & If(rb > 0, " " & NumeroEnLetras(rb), " DE")
    End Function

#End Region

#Region "Controles"

    ''' <summary>Selects the whole text of a TextBox, to be typed over.</summary>
    Public Sub pubResalta(ByVal Caja As TextBox)
        Caja.SelectionStart = 0
        Caja.SelectionLength = Len(Caja.Text)
    End Sub

    ''' <summary>
    ''' Disables the record navigation (the BindingNavigator strips, which took the place of the
    ''' ADO data control) of the active form while a document is shown.
    ''' </summary>
    Public Sub pub_DesHabilitaBotonesDeNavegacionMSADO()
        Dim Forma As Form = Form.ActiveForm
        If Forma IsNot Nothing AndAlso Forma.ActiveMdiChild IsNot Nothing Then Forma = Forma.ActiveMdiChild
        If Forma Is Nothing Then Exit Sub
        For Each Navegador As BindingNavigator In TodosLosControles(Forma).OfType(Of BindingNavigator)
            For Each Item As ToolStripItem In {Navegador.MoveFirstItem, Navegador.MovePreviousItem, Navegador.MoveNextItem, Navegador.MoveLastItem}
                If Item IsNot Nothing Then Item.Enabled = False
            Next
        Next
    End Sub

    Private Function TodosLosControles(ByVal Padre As Control) As IEnumerable(Of Control)
        Return Padre.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(TodosLosControles(c)))
    End Function

    ''' <summary>KeyPress handler that lets nothing be typed.</summary>
    Public Sub NoEscribir(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        e.Handled = True
    End Sub

    ''' <summary>Lets only digits and control keys through.</summary>
    Public Sub Key_SoloNumeros(ByVal e As KeyPressEventArgs)
        If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' SortCompare handler: numbers and dates compare by value (formatted amounts such as
    ''' "$1,200.00" too), anything else as text.
    ''' </summary>
    Public Sub OrdenaGrid(ByVal sender As Object, ByVal e As DataGridViewSortCompareEventArgs)
        Dim a As String = If(e.CellValue1 Is Nothing, "", e.CellValue1.ToString.Trim)
        Dim b As String = If(e.CellValue2 Is Nothing, "", e.CellValue2.ToString.Trim)
        Dim na, nb As Decimal
        Dim da, db As Date
        Dim estilo = Globalization.NumberStyles.Any
        If Decimal.TryParse(a, estilo, Nothing, na) AndAlso Decimal.TryParse(b, estilo, Nothing, nb) Then
            e.SortResult = na.CompareTo(nb)
        ElseIf Date.TryParse(a, da) AndAlso Date.TryParse(b, db) Then
            e.SortResult = da.CompareTo(db)
        Else
            e.SortResult = String.Compare(a, b, StringComparison.CurrentCultureIgnoreCase)
        End If
        e.Handled = True
    End Sub

#End Region

#Region "Exportación a Excel"

    ''' <summary>Asks for a file and writes the visible columns and rows of each grid to a sheet of
    ''' one .xlsx workbook.</summary>
    Public Sub Exporta_a_Excel(ByVal ParamArray Grids() As DataGridView)
        ExportarGrids("", Grids)
    End Sub

    ''' <summary>As Exporta_a_Excel for one grid; the sheet takes the title, else the form's caption.</summary>
    Public Sub ExportaraExcel(ByVal Grid As DataGridView, ByVal Forma As Form, ByVal Titulo As String)
        ExportarGrids(If(Trim(Titulo) <> "", Titulo, If(Forma Is Nothing, "", Forma.Text)), {Grid})
    End Sub

    Private Sub ExportarGrids(ByVal Titulo As String, ByVal Grids() As DataGridView)
        Dim dlg As New SaveFileDialog With {.Filter = "Libro de Excel (*.xlsx)|*.xlsx", .FileName = "Exportacion_" & Now.ToString("yyyyMMdd_HHmmss") & ".xlsx"}
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Using paquete As New ExcelPackage()
            Dim n As Integer = 0
            For Each Grid As DataGridView In Grids
                n += 1
                Dim nombre As String = If(Titulo <> "" And Grids.Length = 1, Titulo, Grid.Name)
                nombre = Left(System.Text.RegularExpressions.Regex.Replace(nombre, "[\[\]\*\?/\\:]", " "), 28) & If(Grids.Length > 1, " " & n, "")
                Dim hoja As ExcelWorksheet = paquete.Workbook.Worksheets.Add(nombre)
                Dim cols = Grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList
                For j As Integer = 0 To cols.Count - 1
                    hoja.Cells(1, j + 1).Value = cols(j).HeaderText
                    hoja.Cells(1, j + 1).Style.Font.Bold = True
                Next
                Dim fila As Integer = 1
                For Each r As DataGridViewRow In Grid.Rows
                    If r.IsNewRow OrElse Not r.Visible Then Continue For
                    fila += 1
                    For j As Integer = 0 To cols.Count - 1
                        Dim v As Object = r.Cells(cols(j).Index).Value
                        If v Is Nothing OrElse IsDBNull(v) OrElse TypeOf v Is Image OrElse TypeOf v Is Byte() Then Continue For
                        hoja.Cells(fila, j + 1).Value = v
                        If TypeOf v Is Date Then hoja.Cells(fila, j + 1).Style.Numberformat.Format = "dd/mm/yyyy"
                    Next
                Next
                If hoja.Dimension IsNot Nothing Then hoja.Cells(hoja.Dimension.Address).AutoFitColumns()
            Next
            paquete.SaveAs(New FileInfo(dlg.FileName))
        End Using
        Cursor.Current = Cursors.Default
    End Sub

#End Region

End Module
