Imports System.Data.SqlClient
Imports System.IO

''' <summary>
''' The stored-procedure wrappers of Conexiones: each member runs, over the shared connection
''' Glb_cnnServer, the stored procedure that its name gives (the VTAS_/Vtas_ ones in schema vtas,
''' as vtas.SPR_EsArticuloMenudeo is called), with the company (Glb_Id_Empresa) and, where it
''' writes, the user (Glb_Usuario) beside the caller's values, every value as a SqlParameter.
''' Results come back in the shape each caller reads: a SqlDataReader, a DataSet or DataTable,
''' or a String array of output parameters in the order the callers index them (@iError is the
''' result code, @msg the message). A procedure that fails on the server shows its message and
''' returns the failure the callers test for.
''' </summary>
Partial Public Module Conexiones

    ''' <summary>
    ''' True while every ActualizaParametrosUsuario of a save has succeeded; the caller sets it to
    ''' True before the loop and commits only if it is still True.
    ''' </summary>
    Public ActualizaXmlParametrosTodos As Boolean

#Region "Ejecución de procedimientos"

    ''' <summary>A command for the stored procedure, inside the caller's transaction if given.</summary>
    Private Function NuevoComandoSP(ByVal NombreSP As String, Optional ByVal Transaccion As SqlTransaction = Nothing) As SqlCommand
        ' Each wrapper builds its command here on Glb_cnnServer, so all of them share one
        ' connection. A wrapper that returns an open SqlDataReader keeps that connection busy
        ' until the caller closes the reader. Unless the connection allows several active result
        ' sets, the next command on it fails with InvalidOperationException while that reader is
        ' open.
        Dim Cmd As New SqlCommand(NombreSP, Glb_cnnServer)
        ' As a stored-procedure command, NombreSP is sent as the procedure's name, schema prefix
        ' included (vtas.SPR_TraerDatosArticulo). Every parameter is matched to the procedure by
        ' its name, so the order in which a wrapper adds its parameters does not matter. A
        ' parameter the procedure does not declare makes the call fail on the server.
        Cmd.CommandType = CommandType.StoredProcedure
        ' A timeout of 0 lets the command wait with no limit, as the other callers of the server do.
        Cmd.CommandTimeout = 0
        ' SqlClient refuses to run a command on a connection with a pending local transaction
        ' unless the command is enlisted in it. ActualizaParametrosUsuario and
        ' DameCliSaldoDocumento pass the caller's transaction in here; with Nothing, the command
        ' stays outside any transaction.
        If Transaccion IsNot Nothing Then Cmd.Transaction = Transaccion
        Return Cmd
    End Function

    ''' <summary>Adds an input value; Nothing goes as NULL.</summary>
    Private Sub AgregaParametro(ByVal Cmd As SqlCommand, ByVal Nombre As String, ByVal Valor As Object)
        ' A parameter whose Value is Nothing is not sent at all, and the procedure then falls back
        ' to its default or fails for a required parameter. DBNull.Value sends an explicit NULL,
        ' so a Nothing from a caller always reaches the server as NULL.
        If Valor Is Nothing Then Valor = DBNull.Value
        ' A DataTable goes as a table-valued parameter. The server reads its columns by position
        ' against the procedure's table type, so the DataTable's column count and order must match
        ' that type, whatever the columns are named.
        If TypeOf Valor Is DataTable Then
            Cmd.Parameters.Add(Nombre, SqlDbType.Structured).Value = Valor
        Else
            ' Every other value takes its SQL type from its .NET type: String as NVarChar, Integer
            ' as Int, Double as Float, Decimal as Decimal, Date as DateTime, Boolean as Bit,
            ' Byte() as VarBinary. An Object argument therefore goes with the type of whatever the
            ' caller put in it, such as a combo's SelectedValue.
            Cmd.Parameters.AddWithValue(Nombre, Valor)
        End If
    End Sub

    ''' <summary>
    ''' Sends the values of an array in its order: the i-th value under the i-th name given, the
    ''' rest as @Param<i>. A slot past the names that the caller never set (Dim a(n) has n + 1) is
    ''' not sent: the procedure has no such parameter.
    ''' </summary>
    Private Sub AgregaParametrosArreglo(ByVal Cmd As SqlCommand, ByVal Valores As Object, ByVal ParamArray Nombres() As String)
        ' A Nothing array adds no parameters. The procedure then gets only what the wrapper adds
        ' around it (@Id_Empresa, @Usuario) and its own defaults.
        If Valores Is Nothing Then Exit Sub
        Dim i As Integer = 0
        ' Any array or collection is accepted. Its elements are sent in the order it enumerates
        ' them, which for an array is index order.
        For Each Valor As Object In CType(Valores, IEnumerable)
            ' Example: with the names @Movimiento and @TipoEntrega and a caller's Dim Datos(2),
            ' Datos(0) and Datos(1) go under those names, and the unset Datos(2) stops the loop
            ' here. Without names the loop never stops early. A Nothing inside the named range is
            ' still sent, as NULL.
            If Nombres.Length > 0 AndAlso i >= Nombres.Length AndAlso Valor Is Nothing Then Exit For
            ' Unnamed values take their index. With no names, Datos(0), Datos(1) and Datos(2) go
            ' as @Param0, @Param1 and @Param2. With two names, a set third value goes as @Param2,
            ' not @Param0.
            Dim Nombre As String = If(i < Nombres.Length, Nombres(i), "@Param" & i.ToString)
            AgregaParametro(Cmd, Nombre, Valor)
            i += 1
        Next
    End Sub

    ''' <summary>The order numbers of a list box's items (shown as "OC : n Total : $ x") as a
    ''' one-column table, for a table-valued parameter.</summary>
    Private Function TablaDeLista(ByVal Lista As ListBox, ByVal Columna As String) As DataTable
        Dim dt As New DataTable
        ' The table has a single String column, so each order number goes as text, and the list
        ' order becomes the row order.
        dt.Columns.Add(Columna, GetType(String))
        For Each Item As Object In Lista.Items
            ' Splitting on a single space takes the third piece: "OC : 123 Total : $ 50.00" splits
            ' into "OC", ":", "123" and so on, so 123 is stored. Two spaces in a row produce an
            ' empty piece and shift the number. Text with fewer than three pieces throws
            ' IndexOutOfRangeException.
            dt.Rows.Add(Split(Lista.GetItemText(Item), " ")(2))
        Next
        ' An empty list box yields a table with its column but no rows, which still goes to the
        ' server as an empty table-valued parameter.
        Return dt
    End Function

    ''' <summary>Adds an output parameter; a name already sent becomes input and output.</summary>
    Private Sub AgregaSalida(ByVal Cmd As SqlCommand, ByVal Nombre As String, Optional ByVal Tipo As SqlDbType = SqlDbType.NVarChar)
        ' A name the wrapper already sent as input is reused instead of being added a second time;
        ' examples are @Movimiento from a Datos array and @Id_Cliente from ComandoCliente. Its
        ' direction becomes InputOutput, so the procedure receives the value and can return a new
        ' one. The Tipo argument is ignored on this path.
        If Cmd.Parameters.Contains(Nombre) Then
            Cmd.Parameters(Nombre).Direction = ParameterDirection.InputOutput
            ' Only a text parameter gets extra room for output. A String sent through AddWithValue
            ' is NVarChar sized to its own length, so it is widened to 250 characters, and a
            ' longer returned value comes back cut to 250. A number sent as input keeps its
            ' inferred type and size.
            If Cmd.Parameters(Nombre).SqlDbType = SqlDbType.NVarChar Then Cmd.Parameters(Nombre).Size = 250
            Exit Sub
        End If
        ' A new output parameter starts with no value. Its type decides how ValorSalida later
        ' renders it as text.
        Dim Par As SqlParameter = Cmd.Parameters.Add(Nombre, Tipo)
        ' 4000 is the largest NVarChar size short of MAX, so text outputs such as @msg and
        ' @sCadena come back cut to 4000 characters.
        If Tipo = SqlDbType.NVarChar Then Par.Size = 4000
        ' Decimal outputs (@Saldo is the only one here) carry 18 digits with 4 of them after the
        ' point, so more decimal places than four are not kept.
        If Tipo = SqlDbType.Decimal Then
            Par.Precision = 18
            Par.Scale = 4
        End If
        ' An output-only parameter sends nothing and is read after the command runs.
        Par.Direction = ParameterDirection.Output
    End Sub

    ''' <summary>The value of an output parameter as text; NULL reads as "".</summary>
    Private Function ValorSalida(ByVal Cmd As SqlCommand, ByVal Nombre As String) As String
        ' Read after the command has run. DBNull, which is what a parameter the procedure left
        ' NULL holds, reads as "". An Int output gives digits such as "0" or "-3", which the
        ' callers pass through Val.
        Dim Valor As Object = Cmd.Parameters(Nombre).Value
        If Valor Is Nothing OrElse IsDBNull(Valor) Then Return ""
        Return Valor.ToString
    End Function

    Private Sub EjecutaSP(ByVal Cmd As SqlCommand)
        ' There is no Try here. A SqlException from the server, whether from a RAISERROR above
        ' severity 10, a missing procedure or a type mismatch, goes straight to the wrapper's
        ' caller. EjecutaConResultado and EjecutaConExito, by contrast, catch it and show it.
        Cmd.ExecuteNonQuery()
    End Sub

    Private Function LlenaDataSet(ByVal Cmd As SqlCommand) As DataSet
        ' Each result set of the procedure becomes one table, in order, so Tables(0) is the first
        ' SELECT. A procedure that returns no result set leaves no tables, and the callers that
        ' read Tables(0) then throw.
        Dim ds As New DataSet
        Using da As New SqlDataAdapter(Cmd)
            ' Fill opens the connection itself only if it was closed, and closes it again in that
            ' case; an already open connection stays open. It reads every row before returning, so
            ' no reader is left holding the connection.
            da.Fill(ds)
        End Using
        Return ds
    End Function

    ''' <summary>
    ''' Runs the procedure and returns the output parameters named, in that order, as text (at
    ''' least five elements, the rest ""). If the server raises an error its message is shown and
    ''' every element reads "-1", which each caller takes as a failure.
    ''' </summary>
    Private Function EjecutaConResultado(ByVal Cmd As SqlCommand, ByVal ParamArray Salidas() As String) As String()
        ' The array has at least five elements, so callers can index elements 0 to 4 freely. Three
        ' outputs give five elements with the last two "", and four outputs also give five.
        Dim Resultado(Math.Max(Salidas.Length, 5) - 1) As String
        For i As Integer = 0 To Resultado.Length - 1
            Resultado(i) = ""
        Next
        For Each Nombre As String In Salidas
            ' The type comes from the name: @iError, @iTimbrable and @iExiste go as Int, and every
            ' other name as NVarChar(4000). StartsWith is case-sensitive, so @Id_Autorizacion and
            ' @Id_Cliente are text. Names already sent as input keep their own type, as
            ' AgregaSalida shows.
            AgregaSalida(Cmd, Nombre, If(Nombre.StartsWith("@i"), SqlDbType.Int, SqlDbType.NVarChar))
        Next
        Try
            Cmd.ExecuteNonQuery()
            ' Each element follows the order of Salidas, and that order differs between wrappers.
            ' The result code is element 0 in CLI_SP_GeneraFactura, 1 in CLI_SP_InsertaProyCob and
            ' 2 in CLI_SP_InsertaCotizacion, so callers index by the order their wrapper passes.
            For i As Integer = 0 To Salidas.Length - 1
                Resultado(i) = ValorSalida(Cmd, Salidas(i))
            Next
        Catch ex As SqlException
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Cmd.CommandText)
            ' Every element becomes "-1", the message slot included. A caller that tests the code
            ' therefore sees a failure wherever its wrapper placed the code, and the server's text
            ' has already been shown by the box above.
            For i As Integer = 0 To Resultado.Length - 1
                Resultado(i) = "-1"
            Next
        End Try
        Return Resultado
    End Function

    ''' <summary>
    ''' Runs the procedure with the outputs @iError and @msg. True when @iError is 0; otherwise,
    ''' or when the server raises an error, the message is shown (if Avisar) and the result is False.
    ''' </summary>
    Private Function EjecutaConExito(ByVal Cmd As SqlCommand, Optional ByVal Avisar As Boolean = True) As Boolean
        ' Both outputs are added after the wrapper's inputs. A procedure that declares no @iError
        ' or @msg fails on the server here, and that failure is shown and returned as False.
        AgregaSalida(Cmd, "@iError", SqlDbType.Int)
        AgregaSalida(Cmd, "@msg", SqlDbType.NVarChar)
        Try
            Cmd.ExecuteNonQuery()
        Catch ex As SqlException
            ' The exception text is stored in @msg. A caller that passed Avisar = False, as
            ' COMP_SP_ABC_Liga_Origen does, can then read the server's message from the parameter
            ' as if the procedure had set it.
            Cmd.Parameters("@msg").Value = ex.Message
            If Avisar Then MsgBox(ex.Message, MsgBoxStyle.Exclamation, Cmd.CommandText)
            Return False
        End Try
        ' Val reads a NULL code ("") as 0, so a procedure that never sets @iError counts as a
        ' success. Any nonzero code fails, negative codes included. Example: "2" fails, while ""
        ' and "0" succeed.
        If Val(ValorSalida(Cmd, "@iError")) <> 0 Then
            ' The box's title is the procedure's name, taken from CommandText.
            If Avisar Then MsgBox(ValorSalida(Cmd, "@msg"), MsgBoxStyle.Exclamation, Cmd.CommandText)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The first row the procedure returns, as text: element 0 is "1" when there is a row and "0"
    ''' when there is none, elements 1 on are the row's columns in order (Tamano elements at least).
    ''' </summary>
    Private Function PrimeraFilaComoArreglo(ByVal Cmd As SqlCommand, ByVal Tamano As Integer) As String()
        ' Only the first table and its first row are used; further rows and result sets are
        ' ignored.
        Dim dt As DataTable = LlenaDataSet(Cmd).Tables(0)
        ' With no row the column count is taken as 0, so the array keeps only its minimum size.
        Dim Columnas As Integer = If(dt.Rows.Count > 0, dt.Columns.Count, 0)
        ' Example with Tamano 5: a row of 7 columns gives 8 elements (the flag plus 7 columns). A
        ' row of 2 columns gives 5 elements, with elements 3 and 4 left "". No row gives 5
        ' elements with element 0 set to "0".
        Dim Resultado(Math.Max(Tamano, Columnas + 1) - 1) As String
        For i As Integer = 0 To Resultado.Length - 1
            Resultado(i) = ""
        Next
        If dt.Rows.Count = 0 Then
            Resultado(0) = "0"
            Return Resultado
        End If
        Resultado(0) = "1"
        For c As Integer = 0 To Columnas - 1
            ' NULL becomes "". Other values keep their ToString form untrimmed, unlike Campo, so
            ' fixed-width char columns keep their trailing spaces here.
            Resultado(c + 1) = If(IsDBNull(dt.Rows(0)(c)), "", dt.Rows(0)(c).ToString)
        Next
        Return Resultado
    End Function

    ''' <summary>A column of the current row as text: "" when NULL or when the row has no such column.</summary>
    Private Function Campo(ByVal dr As SqlDataReader, ByVal Columna As String) As String
        ' A linear, case-insensitive search by name, so "nombrecliente" matches NombreCliente.
        ' When two columns share a name, the first one wins.
        For i As Integer = 0 To dr.FieldCount - 1
            If String.Compare(dr.GetName(i), Columna, True) = 0 Then
                ' Values come back trimmed. A column the row lacks reads as "", exactly like a
                ' NULL, so the callers cannot tell the two cases apart.
                Return If(dr.IsDBNull(i), "", dr.GetValue(i).ToString.Trim)
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Fills a combo from the procedure's first result set: first column the value, second (or the
    ''' first again) the text. With Todos the list starts with TODOS, as the consulta combos read it.
    ''' </summary>
    Private Sub LlenaComboSP(ByVal Combo As ComboBox, ByVal Cmd As SqlCommand, ByVal Todos As Boolean)
        ' The procedure's rows are copied into a new two-column String table. The combo's value
        ' and text are therefore always trimmed strings, whatever types the procedure returns.
        Dim Origen As DataTable = LlenaDataSet(Cmd).Tables(0)
        Dim dt As New DataTable
        dt.Columns.Add("Valor", GetType(String))
        dt.Columns.Add("Descripcion", GetType(String))
        If Todos Then dt.Rows.Add("TODOS", "TODOS")
        ' With a single column, that column serves as both the value and the text.
        Dim ColTexto As Integer = If(Origen.Columns.Count > 1, 1, 0)
        For Each Fila As DataRow In Origen.Rows
            dt.Rows.Add(Trim(Fila(0).ToString), Trim(Fila(ColTexto).ToString))
        Next
        ' DataSource is set before ValueMember and DisplayMember, so the combo binds to the new
        ' table and then picks its columns. Any previous items and bindings are replaced.
        Combo.DataSource = dt
        Combo.ValueMember = "Valor"
        Combo.DisplayMember = "Descripcion"
    End Sub

#End Region

#Region "Clientes"

    ''' <summary>
    ''' Reads the client's data and leaves it in the client globals that the forms read after the
    ''' call (Glb_iExisteCliente is 1 when the client exists, 0 when not). Each global takes the
    ''' column of the same name without its Glb_ prefix.
    ''' </summary>
    Private Sub AsignaDatosCliente(ByVal dr As SqlDataReader)
        ' With no row, only the existence flag and the name are reset. Every other client global
        ' keeps whatever the previous lookup left in it.
        If Not dr.Read() Then
            Glb_iExisteCliente = 0
            Glb_NombreCliente = ""
            Exit Sub
        End If
        ' Only the first row is read; any further rows from the procedure are ignored.
        Glb_iExisteCliente = 1
        Glb_NombreCliente = Campo(dr, "NombreCliente")
        Glb_RfcCliente = Campo(dr, "RfcCliente")
        Glb_EstadoCliente = Campo(dr, "EstadoCliente")
        Glb_EstatusCliente = Campo(dr, "EstatusCliente")
        ' Numbers go through Val, which reads "" as 0 and always takes "." as the decimal point,
        ' whatever the regional settings. It stops at the first character it cannot read, so "30
        ' dias" gives 30.
        Glb_PlazoCliente = Val(Campo(dr, "PlazoCliente"))
        Glb_LimiteCreditoCliente = Val(Campo(dr, "LimiteCreditoCliente"))
        GLB_ListaPrecioCliente = Val(Campo(dr, "ListaPrecioCliente"))
        GLB_SaldoActual = Val(Campo(dr, "SaldoActual"))
        GLB_SaldoNormal = Val(Campo(dr, "SaldoNormal"))
        GLB_SaldoVencido = Val(Campo(dr, "SaldoVencido"))
        GLB_SaldoaVafor = Val(Campo(dr, "SaldoaVafor"))
        Glb_UltFactura = Campo(dr, "UltFactura")
        Glb_UltPago = Campo(dr, "UltPago")
        Glb_c_MetodoDePagoCliente = Campo(dr, "c_MetodoDePagoCliente")
        Glb_c_FormaDePagoCliente = Campo(dr, "c_FormaDePagoCliente")
        Glb_NumCtaPagoCliente = Campo(dr, "NumCtaPagoCliente")
        Glb_c_UsoCFDI = Campo(dr, "c_UsoCFDI")
        Glb_DireccionFCliente = Campo(dr, "DireccionFCliente")
        Glb_EntreCallesFCliente = Campo(dr, "EntreCallesFCliente")
        Glb_ColoniaFCliente = Campo(dr, "ColoniaFCliente")
        Glb_NoExteriorFCliente = Campo(dr, "NoExteriorFCliente")
        Glb_CiudadFCliente = Campo(dr, "CiudadFCliente")
        Glb_EstadoFCliente = Campo(dr, "EstadoFCliente")
        Glb_CodigoPostalFCliente = Campo(dr, "CodigoPostalFCliente")
        Glb_PaisFCliente = Campo(dr, "PaisFCliente")
        Glb_c_PaisFCliente = Campo(dr, "c_PaisFCliente")
        Glb_RegimenFiscalCli = Campo(dr, "RegimenFiscalCli")
        Glb_c_RegimenFiscalCli = Campo(dr, "c_RegimenFiscalCli")
        Glb_Id_VendedorCliente = Campo(dr, "Id_VendedorCliente")
        Glb_Nom_VendedorCliente = Campo(dr, "Nom_VendedorCliente")
        GLB_IvaFrontera = Val(Campo(dr, "IvaFrontera"))
    End Sub

    ''' <summary>
    ''' Looks the client up and fills the client globals. The reader it returns is already read
    ''' and closed, so the shared connection is free again; callers read the globals.
    ''' </summary>
    Public Function CLI_SP_TraerDatosxCliente(ByVal Cliente As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_TraerDatosxCliente")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Id_Cliente", Cliente)
        ' The Finally closes the reader even when assigning a global throws, so the shared
        ' connection is freed in every case.
        Dim dr As SqlDataReader = Cmd.ExecuteReader()
        Try
            AsignaDatosCliente(dr)
        Finally
            dr.Close()
        End Try
        ' The reader returned is already closed, so calling Read on it raises
        ' InvalidOperationException. The client's data lives only in the globals.
        Return dr
    End Function

    ''' <summary>As CLI_SP_TraerDatosxCliente, with the branch's own data for the client.</summary>
    Public Sub CLI_SP_TraerDatosxClientexSucursal(ByVal Sucursal As String, ByVal Cliente As String)
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_TraerDatosxClientexSucursal")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Id_Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Id_Cliente", Cliente)
        ' Using closes the reader on every path. An error from the server or from assigning a
        ' global is not caught here and reaches the caller; CargaClientexSucursal catches it.
        Using dr As SqlDataReader = Cmd.ExecuteReader()
            AsignaDatosCliente(dr)
        End Using
    End Sub

    ''' <summary>
    ''' CLI_SP_TraerDatosxClientexSucursal for the client a form's search picked: False, with the
    ''' error shown, when its data could not be loaded, so that the form is not filled from the
    ''' previous client's fields.
    ''' </summary>
    Public Function CargaClientexSucursal(ByVal Sucursal As String, ByVal Cliente As String) As Boolean
        ' Any exception is caught here, not only server errors.
        Try
            CLI_SP_TraerDatosxClientexSucursal(Sucursal, Cliente)
            Return True
        Catch ex As Exception
            ' Inside a Catch, Err holds the exception just caught, so Err.Description is its
            ' message. Str puts a leading space before a positive number, so for error 5 the title
            ' reads " 5 Al traer cliente".
            MsgBox(Err.Description, MsgBoxStyle.Critical, Str(Err.Number) + " Al traer cliente")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The client's first row as text: element 0 "1" when found and "0" when not, element 1 the
    ''' name, then the other columns. A found client's name is also left in Glb_NombreCliente.
    ''' </summary>
    Public Function TraeDatosCliente(ByVal Cliente As String, Optional ByVal Moneda As Object = "", Optional ByVal Serie As String = "",
                                     Optional ByVal Opcion As Integer = 1, Optional ByVal Tipo As String = "", Optional ByVal Filtro As String = "") As Array
        Dim Cmd As SqlCommand = NuevoComandoSP("TraeDatosCliente")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Id_Cliente", Cliente)
        ' Moneda is typed Object, so a combo's value can be passed straight through. The
        ' empty-string defaults go as "" and not as NULL, because only Nothing becomes NULL.
        AgregaParametro(Cmd, "@Moneda", Moneda)
        AgregaParametro(Cmd, "@Serie", Serie)
        AgregaParametro(Cmd, "@Opcion", Opcion)
        AgregaParametro(Cmd, "@Tipo", Tipo)
        AgregaParametro(Cmd, "@Filtro", Filtro)
        ' At least five elements come back, so callers can read elements 1 to 4 even when the row
        ' has fewer columns or there is no row.
        Dim Datos As String() = PrimeraFilaComoArreglo(Cmd, 5)
        ' Element 1 is the row's first column, which is taken as the name. A client that is not
        ' found clears the global.
        Glb_NombreCliente = If(Datos(0) = "1", Datos(1), "")
        Return Datos
    End Function

    ''' <summary>
    ''' Fills the combo with the colonias of the postal code and returns the state (0) and city (1)
    ''' of its first row (columns Colonia, Ciudad, Estado).
    ''' </summary>
    Public Function GRAL_SP_Cbo_CPostal_Info(ByVal Combo As ComboBox, ByVal Pais As Object, ByVal CodigoPostal As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("GRAL_SP_Cbo_CPostal_Info")
        AgregaParametro(Cmd, "@Pais", Pais)
        AgregaParametro(Cmd, "@CodigoPostal", CodigoPostal)
        ' The rows fill the combo in the procedure's order. Items is cleared first, so a postal
        ' code with no rows leaves the combo empty and the state and city "".
        Dim dt As DataTable = LlenaDataSet(Cmd).Tables(0)
        Dim Resultado As String() = {"", "", ""}
        Combo.Items.Clear()
        For Each Fila As DataRow In dt.Rows
            ' The columns are read by name, so a result set without Colonia, Estado or Ciudad
            ' throws ArgumentException.
            Combo.Items.Add(Trim(Fila("Colonia").ToString))
        Next
        If dt.Rows.Count > 0 Then
            Resultado(0) = Trim(dt.Rows(0)("Estado").ToString)
            Resultado(1) = Trim(dt.Rows(0)("Ciudad").ToString)
        End If
        Return Resultado
    End Function

#End Region

#Region "Artículos, proveedores y tickets"

    ''' <summary>
    ''' The article's name, or "NO LOCALIZADO"; its sales unit is left in Glb_UnidadVtaArticulo.
    ''' </summary>
    Public Function TraeArticulo(ByVal Articulo As String, ByVal Sinonimo As String) As String
        Dim Cmd As SqlCommand = NuevoComandoSP("TraeArticulo")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Articulo", Articulo)
        AgregaParametro(Cmd, "@Sinonimo", Sinonimo)
        Using dr As SqlDataReader = Cmd.ExecuteReader()
            ' Returning inside the Using still closes the reader. The sales-unit global is cleared
            ' here, so the previous article's unit does not carry over.
            If Not dr.Read() Then
                Glb_UnidadVtaArticulo = ""
                ' Callers test for the text "NO LOCALIZADO", not for an empty name.
                Return "NO LOCALIZADO"
            End If
            Glb_UnidadVtaArticulo = Campo(dr, "UnidadVta")
            ' Only the first row counts.
            Return Campo(dr, "Nombre")
        End Using
    End Function

    ''' <summary>
    ''' The supplier's name ("" when not found); its status and two accounts are left in
    ''' Glb_EstatusProveedor, Glb_CtaPro1 and Glb_CtaPro2.
    ''' </summary>
    Public Function TraeProveedor(ByVal Proveedor As String, ByVal Moneda As String, ByVal Tipo As String) As String
        Dim Cmd As SqlCommand = NuevoComandoSP("TraeProveedor")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Proveedor", Proveedor)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        AgregaParametro(Cmd, "@Tipo", Tipo)
        Using dr As SqlDataReader = Cmd.ExecuteReader()
            ' All three supplier globals are cleared when there is no row, so a caller can test
            ' Glb_EstatusProveedor = "" as well as the empty name.
            If Not dr.Read() Then
                Glb_EstatusProveedor = ""
                Glb_CtaPro1 = ""
                Glb_CtaPro2 = ""
                Return ""
            End If
            Glb_EstatusProveedor = Campo(dr, "Estatus")
            Glb_CtaPro1 = Campo(dr, "CtaPro1")
            Glb_CtaPro2 = Campo(dr, "CtaPro2")
            Return Campo(dr, "Nombre")
        End Using
    End Function

    ''' <summary>
    ''' Reads the discount ticket and leaves its article, price, quantity and discount in
    ''' Glb_Articulo, Glb_Precio, Glb_Cant_Articulo and Glb_Dscto (blank and zero when not found).
    ''' </summary>
    Public Sub VTS_SP_TraerTicketDscto(ByVal Empresa As Object, ByVal Cliente As String, ByVal Ticket As String)
        Dim Cmd As SqlCommand = NuevoComandoSP("VTS_SP_TraerTicketDscto")
        AgregaParametro(Cmd, "@Id_Empresa", Empresa)
        AgregaParametro(Cmd, "@Id_Cliente", Cliente)
        AgregaParametro(Cmd, "@Ticket", Ticket)
        Using dr As SqlDataReader = Cmd.ExecuteReader()
            ' A single Read decides every field. The If operator evaluates only the branch it
            ' picks, so Campo is never called on a reader with no current row, where IsDBNull
            ' would throw. With no row, every global gets "" or 0 in the same pass.
            Dim Hay As Boolean = dr.Read()
            Glb_Articulo = If(Hay, Campo(dr, "Articulo"), "")
            Glb_Precio = If(Hay, Val(Campo(dr, "Precio")), 0)
            Glb_Cant_Articulo = If(Hay, Val(Campo(dr, "Cantidad")), 0)
            Glb_Dscto = If(Hay, Val(Campo(dr, "Descuento")), 0)
        End Using
    End Sub

#End Region

#Region "Documentos"

    ''' <summary>
    ''' The invoice report rows of the movement; NombreSP names another procedure of the same
    ''' shape (SP_ReporteCFDI_33_H).
    ''' </summary>
    Public Function SP_ReporteCFDI_33_A(ByVal Movimiento As String, Optional ByVal NombreSP As String = "SP_ReporteCFDI_33_A") As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP(NombreSP)
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        ' The reader comes back open on the shared connection; the caller reads it and closes it
        ' before running the next command.
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>Applies the credit note of the advance; the procedure's message comes back in Mensaje.</summary>
    Public Sub CLI_SP_Actualiza_NCRXANTICIPO(ByVal Movimiento As String, ByRef Mensaje As String)
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_Actualiza_NCRXANTICIPO")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        AgregaSalida(Cmd, "@msg", SqlDbType.NVarChar)
        ' EjecutaSP does not catch errors, so a server error reaches the caller and Mensaje keeps
        ' its previous value. A NULL @msg sets Mensaje to "".
        EjecutaSP(Cmd)
        Mensaje = ValorSalida(Cmd, "@msg")
    End Sub

    ''' <summary>
    ''' Saves one user parameter inside the caller's transaction. A failure clears
    ''' ActualizaXmlParametrosTodos, so the caller rolls the whole save back.
    ''' </summary>
    Public Sub ActualizaParametrosUsuario(ByVal Parametro As String, ByVal Valor As String, ByVal Transaccion As SqlTransaction)
        ' The command joins the caller's transaction, which SqlClient requires while that
        ' transaction is open on the shared connection.
        Dim Cmd As SqlCommand = NuevoComandoSP("ActualizaParametrosUsuario", Transaccion)
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        AgregaParametro(Cmd, "@Parametro", Parametro)
        AgregaParametro(Cmd, "@Valor", Valor)
        ' The flag is only ever cleared here, never set back. EjecutaConExito has already shown
        ' each failure, so a save with three failing parameters shows three messages before the
        ' caller decides.
        If Not EjecutaConExito(Cmd) Then ActualizaXmlParametrosTodos = False
    End Sub

#End Region

#Region "Catálogos en combos"

    Public Sub CargaDivisiones(ByVal Combo As ComboBox, ByVal Todos As Boolean)
        Dim Cmd As SqlCommand = NuevoComandoSP("CargaDivisiones")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        LlenaComboSP(Combo, Cmd, Todos)
    End Sub

    Public Sub CargaDepartamentos(ByVal Combo As ComboBox, ByVal Division As Object, ByVal Todos As Boolean)
        Dim Cmd As SqlCommand = NuevoComandoSP("CargaDepartamentos")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Division", Division)
        LlenaComboSP(Combo, Cmd, Todos)
    End Sub

    Public Sub CargaFamilias(ByVal Combo As ComboBox, ByVal Division As Object, ByVal Departamento As Object, ByVal Todos As Boolean)
        Dim Cmd As SqlCommand = NuevoComandoSP("CargaFamilias")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Division", Division)
        AgregaParametro(Cmd, "@Departamento", Departamento)
        LlenaComboSP(Combo, Cmd, Todos)
    End Sub

    ''' <summary>
    ''' No filter beyond the company.
    ''' </summary>
    Public Sub CargaMarcasMaquinaria(ByVal Combo As ComboBox, ByVal Todos As Boolean)
        Dim Cmd As SqlCommand = NuevoComandoSP("CargaMarcasMaquinaria")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        LlenaComboSP(Combo, Cmd, Todos)
    End Sub

    Public Sub CargaTiposMaquinaria(ByVal Combo As ComboBox, ByVal Todos As Boolean)
        Dim Cmd As SqlCommand = NuevoComandoSP("CargaTiposMaquinaria")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        LlenaComboSP(Combo, Cmd, Todos)
    End Sub

    Public Sub CargaModelosMaquinaria(ByVal Combo As ComboBox, ByVal TipoMaquinaria As Object, ByVal Marca As Object, ByVal Todos As Boolean)
        Dim Cmd As SqlCommand = NuevoComandoSP("CargaModelosMaquinaria")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@TipoMaquinaria", TipoMaquinaria)
        AgregaParametro(Cmd, "@Marca", Marca)
        LlenaComboSP(Combo, Cmd, Todos)
    End Sub

    ''' <summary>
    ''' Only the company is sent.
    ''' </summary>
    Public Sub CargaServiciosMttoTaller(ByVal Combo As ComboBox, ByVal Todos As Boolean)
        Dim Cmd As SqlCommand = NuevoComandoSP("CargaServiciosMttoTaller")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        LlenaComboSP(Combo, Cmd, Todos)
    End Sub

    ''' <summary>
    ''' Only the company is sent; the procedure's first two columns become value and text.
    ''' </summary>
    Public Sub CargaNombreUsuario(ByVal Combo As ComboBox, ByVal Todos As Boolean)
        Dim Cmd As SqlCommand = NuevoComandoSP("CargaNombreUsuario")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        LlenaComboSP(Combo, Cmd, Todos)
    End Sub

    ''' <summary>Users of the company; Valor names the column that is the combo's value ("Id").</summary>
    Public Sub CargaUsuarios(ByVal Combo As ComboBox, ByVal Todos As Boolean, ByVal Valor As String)
        Dim Cmd As SqlCommand = NuevoComandoSP("CargaUsuarios")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Valor", Valor)
        LlenaComboSP(Combo, Cmd, Todos)
    End Sub

    ''' <summary>The supervisors who hold the permission named.</summary>
    Public Sub CargaSupervisoresconPermiso(ByVal Combo As ComboBox, ByVal Permiso As String)
        Dim Cmd As SqlCommand = NuevoComandoSP("CargaSupervisoresconPermiso")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Permiso", Permiso)
        LlenaComboSP(Combo, Cmd, False)
    End Sub

    ''' <summary>
    ''' Only the company is sent.
    ''' </summary>
    Public Sub CargaTablasParametros(ByVal Combo As ComboBox, ByVal Todos As Boolean)
        Dim Cmd As SqlCommand = NuevoComandoSP("CargaTablasParametros")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        LlenaComboSP(Combo, Cmd, Todos)
    End Sub

    ''' <summary>
    ''' Solicitante and Empleado go as text, and an empty string is sent as "", not as NULL.
    ''' </summary>
    Public Sub CargaTipoGasto(ByVal Combo As ComboBox, ByVal Solicitante As String, ByVal Todos As Boolean, ByVal Empleado As String)
        Dim Cmd As SqlCommand = NuevoComandoSP("CargaTipoGasto")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Solicitante", Solicitante)
        AgregaParametro(Cmd, "@Empleado", Empleado)
        LlenaComboSP(Combo, Cmd, Todos)
    End Sub

    Public Sub CargarAsistentePolizas(ByVal Combo As ComboBox, ByVal Tipo As String, ByVal Filtro As String)
        Dim Cmd As SqlCommand = NuevoComandoSP("CargarAsistentePolizas")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Tipo", Tipo)
        AgregaParametro(Cmd, "@Filtro", Filtro)
        LlenaComboSP(Combo, Cmd, False)
    End Sub

    Public Sub CargarDepositoBancario(ByVal Combo As ComboBox)
        Dim Cmd As SqlCommand = NuevoComandoSP("CargarDepositoBancario")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        LlenaComboSP(Combo, Cmd, False)
    End Sub

    Public Sub CLI_SPR_Cbo_RazonCancelacionDoctoVtas(ByVal Combo As ComboBox, ByVal Todos As Boolean)
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SPR_Cbo_RazonCancelacionDoctoVtas")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        LlenaComboSP(Combo, Cmd, Todos)
    End Sub

#End Region

#Region "Procedimientos"

    Public Function ALM_SP_ActualizaTipoEntregaFactura(ByVal Datos As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("ALM_SP_ActualizaTipoEntregaFactura")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos, "@Movimiento", "@TipoEntrega")
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    ''' <summary>
    ''' Returns an open reader; the shared connection stays busy until the caller closes it.
    ''' </summary>
    Public Function ALM_SP_FormatoEntregaArticulosRegalo(ByVal Movimiento As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("ALM_SP_FormatoEntregaArticulosRegalo")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' The date goes as three Int values (year, month, day) rather than as one date.
    ''' </summary>
    Public Function ALM_SP_Imprime_Rel_Doc_Fact_Alm(ByVal Sucursal As String, ByVal Anio As Integer, ByVal Mes As Integer, ByVal Dia As Integer) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("ALM_SP_Imprime_Rel_Doc_Fact_Alm")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Anio", Anio)
        AgregaParametro(Cmd, "@Mes", Mes)
        AgregaParametro(Cmd, "@Dia", Dia)
        Return Cmd.ExecuteReader()
    End Function

    Public Function ALM_SP_Registra_Rel_Doc_Fact_Alm(ByVal Datos As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("ALM_SP_Registra_Rel_Doc_Fact_Alm")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos, "@Movimiento", "@Opcion", "@Estatus")
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    ''' <summary>
    ''' Twenty parameters, each bound by name. PorFechas goes as Bit and the dates as text. The
    ''' Object flags take the type of whatever the caller passes, so a Boolean goes as Bit and an
    ''' Integer as Int.
    ''' </summary>
    Public Function ALM_SP_Rpt_Facturas_Reparto(ByVal Sucursal As String, ByVal Cliente As String, ByVal Vendedor As String, ByVal Repartidor As String, ByVal Orden As String, ByVal Factura As String, ByVal TipoCliente As Object, ByVal TipoReparto As Object, ByVal PorEntregar As Object, ByVal EnTransito As Object, ByVal Entregado As Object, ByVal PorFechas As Boolean, ByVal FechaIni As String, ByVal FechaFin As String, ByVal Impresos As Object, ByVal Opcion As Object, ByVal Anio As Integer, ByVal Mes As Integer, ByVal Dia As Integer) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("ALM_SP_Rpt_Facturas_Reparto")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@Vendedor", Vendedor)
        AgregaParametro(Cmd, "@Repartidor", Repartidor)
        AgregaParametro(Cmd, "@Orden", Orden)
        AgregaParametro(Cmd, "@Factura", Factura)
        AgregaParametro(Cmd, "@TipoCliente", TipoCliente)
        AgregaParametro(Cmd, "@TipoReparto", TipoReparto)
        AgregaParametro(Cmd, "@PorEntregar", PorEntregar)
        AgregaParametro(Cmd, "@EnTransito", EnTransito)
        AgregaParametro(Cmd, "@Entregado", Entregado)
        AgregaParametro(Cmd, "@PorFechas", PorFechas)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        AgregaParametro(Cmd, "@Impresos", Impresos)
        AgregaParametro(Cmd, "@Opcion", Opcion)
        AgregaParametro(Cmd, "@Anio", Anio)
        AgregaParametro(Cmd, "@Mes", Mes)
        AgregaParametro(Cmd, "@Dia", Dia)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' FechaIni and FechaFin go as NVarChar text, so their format must be one that the procedure's
    ''' parameters accept.
    ''' </summary>
    Public Function ALM_SP_Rpt_Facturas_Reparto_Transito(ByVal Sucursal As String, ByVal Cliente As String, ByVal Vendedor As String, ByVal Factura As String, ByVal TipoCliente As Object, ByVal TipoReparto As Object, ByVal FechaIni As String, ByVal FechaFin As String, ByVal Estatus As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("ALM_SP_Rpt_Facturas_Reparto_Transito")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@Vendedor", Vendedor)
        AgregaParametro(Cmd, "@Factura", Factura)
        AgregaParametro(Cmd, "@TipoCliente", TipoCliente)
        AgregaParametro(Cmd, "@TipoReparto", TipoReparto)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        AgregaParametro(Cmd, "@Estatus", Estatus)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' A False from here has already been shown to the user, with the procedure's name as the
    ''' title.
    ''' </summary>
    Public Function ActualizaEstausCotizacion(ByVal Movimiento As String) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("ActualizaEstausCotizacion")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConExito(Cmd)
    End Function

    ''' <summary>
    ''' Renglon goes as Int. Nothing comes back, and a server error reaches the caller as a
    ''' SqlException.
    ''' </summary>
    Public Sub ActualizaRegistroGastodet(ByVal Solicitud As String, ByVal Renglon As Integer, ByVal Estatus As String)
        Dim Cmd As SqlCommand = NuevoComandoSP("ActualizaRegistroGastodet")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Solicitud", Solicitud)
        AgregaParametro(Cmd, "@Renglon", Renglon)
        AgregaParametro(Cmd, "@Estatus", Estatus)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        EjecutaSP(Cmd)
    End Sub

    ''' <summary>
    ''' Same shape as the line update above but without a line number; a server error is not caught.
    ''' </summary>
    Public Sub ActualizaRegistroGastodetPorComleto(ByVal Solicitud As String)
        Dim Cmd As SqlCommand = NuevoComandoSP("ActualizaRegistroGastodetPorComleto")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Solicitud", Solicitud)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        EjecutaSP(Cmd)
    End Sub

    ''' <summary>
    ''' Estatus goes as text; a server error is not caught.
    ''' </summary>
    Public Sub ActualizaTesoreriaGastos(ByVal Solicitud As String, ByVal Estatus As String)
        Dim Cmd As SqlCommand = NuevoComandoSP("ActualizaTesoreriaGastos")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Solicitud", Solicitud)
        AgregaParametro(Cmd, "@Estatus", Estatus)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        EjecutaSP(Cmd)
    End Sub

    ''' <summary>
    ''' Empresa comes from the caller, not from Glb_Id_Empresa, so the list can be changed for a
    ''' client of another company.
    ''' </summary>
    Public Function ActualizarListaPrecio(ByVal Empresa As Object, ByVal Cliente As String, ByVal ListaPrecio As Integer) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("ActualizarListaPrecio")
        AgregaParametro(Cmd, "@Id_Empresa", Empresa)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@ListaPrecio", ListaPrecio)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConExito(Cmd)
    End Function

    ''' <summary>
    ''' All four CFDI_SP_ReporteCFDI_PAGOS readers below stay open until closed. To read two of them
    ''' together, the caller must close the first before opening the second, unless the connection
    ''' allows several active result sets.
    ''' </summary>
    Public Function CFDI_SP_ReporteCFDI_PAGOS(ByVal Movimiento As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("CFDI_SP_ReporteCFDI_PAGOS")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        Return Cmd.ExecuteReader()
    End Function

    Public Function CFDI_SP_ReporteCFDI_PAGOS_DR(ByVal Movimiento As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("CFDI_SP_ReporteCFDI_PAGOS_DR")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' Id_Movimiento_Pago goes as text beside the movement.
    ''' </summary>
    Public Function CFDI_SP_ReporteCFDI_PAGOS_IMP_DRxDoc(ByVal Movimiento As String, ByVal Id_Movimiento_Pago As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("CFDI_SP_ReporteCFDI_PAGOS_IMP_DRxDoc")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Id_Movimiento_Pago", Id_Movimiento_Pago)
        Return Cmd.ExecuteReader()
    End Function

    Public Function CFDI_SP_ReporteCFDI_PAGOS_Imp_P(ByVal Movimiento As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("CFDI_SP_ReporteCFDI_PAGOS_Imp_P")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        Return Cmd.ExecuteReader()
    End Function

    Public Function CLI_Autorizar_PrecioxArtxMov(ByVal Id As Integer) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_Autorizar_PrecioxArtxMov")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Id", Id)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    ''' <summary>
    ''' Same parameters and outputs as the authorization above.
    ''' </summary>
    Public Function CLI_Rechazar_PrecioxArtxMov(ByVal Id As Integer) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_Rechazar_PrecioxArtxMov")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Id", Id)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    Public Function CLI_Inserta_Solicitud_PrecioxArtxMov(ByVal ParamArray Datos() As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_Inserta_Solicitud_PrecioxArtxMov")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos, "@Movimiento", "@Articulo", "@Cliente", "@PrecioLista", "@Precio", "@Concepto", "@Autoriza")
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    ''' <summary>
    ''' Ruta goes as text; a server error is not caught.
    ''' </summary>
    Public Sub CLI_SPR_Actualiza_Img_Facturas(ByVal Movimiento As String, ByVal Ruta As String)
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SPR_Actualiza_Img_Facturas")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Ruta", Ruta)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        EjecutaSP(Cmd)
    End Sub

    Public Function CLI_SPR_Actualizar_ReprogramacionPagos(ByVal Datos As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SPR_Actualizar_ReprogramacionPagos")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@Movimiento", "@msg", "@iError")
    End Function

    ''' <summary>
    ''' The four counters and OpcionDV go as Int; EstatusDocto goes as text.
    ''' </summary>
    Public Function CLI_SPR_MostrarReprogramacionPagos(ByVal Sucursal As String, ByVal Cliente As String, ByVal Moneda As String, ByVal Fecha As String, ByVal FacturasPendientes As Integer, ByVal Gestionados As Integer, ByVal Reprogramados As Integer, ByVal Incobrables As Integer, ByVal OpcionDV As Integer, ByVal EstatusDocto As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SPR_MostrarReprogramacionPagos")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        AgregaParametro(Cmd, "@Fecha", Fecha)
        AgregaParametro(Cmd, "@FacturasPendientes", FacturasPendientes)
        AgregaParametro(Cmd, "@Gestionados", Gestionados)
        AgregaParametro(Cmd, "@Reprogramados", Reprogramados)
        AgregaParametro(Cmd, "@Incobrables", Incobrables)
        AgregaParametro(Cmd, "@OpcionDV", OpcionDV)
        AgregaParametro(Cmd, "@EstatusDocto", EstatusDocto)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' Every filter goes as text; the reader stays open until the caller closes it.
    ''' </summary>
    Public Function CLI_SPR_SP_FACT_COBRO(ByVal Tipo As String, ByVal Credito As String, ByVal Moneda As String, ByVal FechaIni As String, ByVal FechaFin As String, ByVal Sucursal As String, ByVal Cliente As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SPR_SP_FACT_COBRO")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Tipo", Tipo)
        AgregaParametro(Cmd, "@Credito", Credito)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' Two DataTables go as table-valued parameters and must match the procedure's table types
    ''' column by column. TipoRelacion is Object and keeps the caller's type.
    ''' </summary>
    Public Function CLI_SP_ActualizaCFDI_Relacionados(ByVal dtRelCfdi As DataTable, ByVal Movimiento As String, ByVal TipoRelacion As Object, ByVal dtAplicaciones As DataTable) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_ActualizaCFDI_Relacionados")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@dtCfdiRelacionados", dtRelCfdi)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@c_TipoRelacion", TipoRelacion)
        AgregaParametro(Cmd, "@dtAplicaciones", dtAplicaciones)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    ''' <summary>
    ''' Movement and user in; code, message and movement out.
    ''' </summary>
    Public Function CLI_SP_ActualizaProyCob(ByVal Movimiento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_ActualizaProyCob")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    Public Function CLI_SP_ActualizaReFactura(ByVal Movimiento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_ActualizaReFactura")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        ' Here the outputs are ordered @iError, @Movimiento, @msg, so element 1 is the movement
        ' and element 2 the message, unlike most wrappers.
        Return EjecutaConResultado(Cmd, "@iError", "@Movimiento", "@msg")
    End Function

    Public Function CLI_SP_ActualizaRegCobranza(ByVal Movimiento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_ActualizaRegCobranza")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    Public Function CLI_SP_ActualizaRegCobranza_BYPASS(ByVal Movimiento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_ActualizaRegCobranza_BYPASS")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    ''' <summary>
    ''' Pais is Object and is passed on with its own type. The address pieces go as text, and an
    ''' empty piece as "".
    ''' </summary>
    Public Function CLI_SP_Agregar_Info_Rel_Cliente_Sucursal(ByVal Cliente As String, ByVal Sucursal As String, ByVal Direccion As String, ByVal EntreCalles As String, ByVal Colonia As String, ByVal CodigoPostal As String, ByVal Ciudad As String, ByVal Estado As String, ByVal Pais As Object, ByVal NumExterior As String, ByVal NumInterior As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_Agregar_Info_Rel_Cliente_Sucursal")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Direccion", Direccion)
        AgregaParametro(Cmd, "@EntreCalles", EntreCalles)
        AgregaParametro(Cmd, "@Colonia", Colonia)
        AgregaParametro(Cmd, "@CodigoPostal", CodigoPostal)
        AgregaParametro(Cmd, "@Ciudad", Ciudad)
        AgregaParametro(Cmd, "@Estado", Estado)
        AgregaParametro(Cmd, "@Pais", Pais)
        AgregaParametro(Cmd, "@NumExterior", NumExterior)
        AgregaParametro(Cmd, "@NumInterior", NumInterior)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    ''' <summary>
    ''' Three keys go as text; the outputs are in the usual order.
    ''' </summary>
    Public Function CLI_SP_Eliminar_Info_Rel_Cliente_Sucursal(ByVal Cliente As String, ByVal Id_Sucursal As String, ByVal Id_Vendedor As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_Eliminar_Info_Rel_Cliente_Sucursal")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@Id_Sucursal", Id_Sucursal)
        AgregaParametro(Cmd, "@Id_Vendedor", Id_Vendedor)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    ''' <summary>
    ''' Movement and user in; code, message and movement out.
    ''' </summary>
    Public Function CLI_SP_AutorizaCotizacion(ByVal Movimiento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_AutorizaCotizacion")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    Public Function CLI_SP_CANCELA_SALDOSMENORES(ByVal TipoMovtos As String, ByVal Cliente As String, ByVal FechaIni As Date, ByVal FechaFin As Date, ByVal Moneda As String, ByVal Importe As Double, ByVal TipoBusqueda As Integer) As Integer
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_CANCELA_SALDOSMENORES")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@TipoMovtos", TipoMovtos)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        AgregaParametro(Cmd, "@Importe", Importe)
        AgregaParametro(Cmd, "@TipoBusqueda", TipoBusqueda)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        AgregaSalida(Cmd, "@iError", SqlDbType.Int)
        EjecutaSP(Cmd)
        Return CInt(Val(ValorSalida(Cmd, "@iError")))
    End Function

    ''' <summary>
    ''' Moneda is Object; the dates go as DateTime.
    ''' </summary>
    Public Function CLI_SP_MUESTRA_SALDOSMENORES(ByVal TipoMovtos As String, ByVal Cliente As String, ByVal FechaIni As Date, ByVal FechaFin As Date, ByVal Moneda As Object, ByVal TipoBusqueda As Integer) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_MUESTRA_SALDOSMENORES")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@TipoMovtos", TipoMovtos)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        AgregaParametro(Cmd, "@TipoBusqueda", TipoBusqueda)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' The cancel wrappers from here on share one shape: movement, reason and user go in, and the
    ''' result comes from EjecutaConExito, so each False has already shown the procedure's message.
    ''' </summary>
    Public Function CLI_SP_CancelaAnticipo(ByVal Movimiento As String, ByVal Razon As String) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_CancelaAnticipo")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Razon", Razon)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConExito(Cmd)
    End Function

    ''' <summary>
    ''' Same shape as the advance cancel above.
    ''' </summary>
    Public Function CLI_SP_CancelaNotaCreditoCargo(ByVal Movimiento As String, ByVal Razon As String) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_CancelaNotaCreditoCargo")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Razon", Razon)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConExito(Cmd)
    End Function

    ''' <summary>
    ''' Same shape as the cancel above; the reason goes as text.
    ''' </summary>
    Public Function CLI_SP_CancelaNotaCreditoINCargo(ByVal Movimiento As String, ByVal Razon As String) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_CancelaNotaCreditoINCargo")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Razon", Razon)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConExito(Cmd)
    End Function

    ''' <summary>
    ''' Same shape; a server error is shown and returns False.
    ''' </summary>
    Public Function CLI_SP_CancelaRegistroCobranza(ByVal Movimiento As String, ByVal Razon As String) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_CancelaRegistroCobranza")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Razon", Razon)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConExito(Cmd)
    End Function

    Public Function CLI_SP_CancelaRegistroCobranza_PP(ByVal Movimiento As String, ByVal Razon As String) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_CancelaRegistroCobranza_PP")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Razon", Razon)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConExito(Cmd)
    End Function

    ''' <summary>
    ''' Same shape; the reason goes as text.
    ''' </summary>
    Public Function CLI_SP_CancelarDevolucion(ByVal Movimiento As String, ByVal Razon As String) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_CancelarDevolucion")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Razon", Razon)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConExito(Cmd)
    End Function

    Public Function CLI_SP_CancelarNCRGarantia(ByVal Movimiento As String, ByVal Razon As String) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_CancelarNCRGarantia")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Razon", Razon)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConExito(Cmd)
    End Function

    ''' <summary>
    ''' No reason is sent here, only the movement and the user.
    ''' </summary>
    Public Function CLI_SP_CancelaCotizacionoFactura(ByVal Movimiento As String) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_CancelaCotizacionoFactura")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConExito(Cmd)
    End Function

    ''' <summary>
    ''' Movement and user only, like the cancel above.
    ''' </summary>
    Public Function CLI_SP_CancelaReFacturaCaptura(ByVal Movimiento As String) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_CancelaReFacturaCaptura")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConExito(Cmd)
    End Function

    Public Function CLI_SP_CancelaFactura(ByVal Movimiento As String, ByVal Razon As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_CancelaFactura")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Razon", Razon)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    Public Function CLI_SP_CancelaFactura_InterCia(ByVal Movimiento As String, ByVal Razon As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_CancelaFactura_InterCia")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Razon", Razon)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    Public Function CLI_SP_CancelaReFactura(ByVal Movimiento As String, ByVal Razon As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_CancelaReFactura")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Razon", Razon)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    ''' <summary>
    ''' No reason here; the outputs are in the usual order.
    ''' </summary>
    Public Function CLI_SP_CancelaRemision(ByVal Movimiento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_CancelaRemision")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    ''' <summary>
    ''' FacturaUnica is Object, so a Boolean goes as Bit and an Integer as Int.
    ''' </summary>
    Public Function CLI_SP_ColocarPedidoVta(ByVal Movimiento As String, ByVal FacturaUnica As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_ColocarPedidoVta")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@FacturaUnica", FacturaUnica)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    ''' <summary>
    ''' Unnamed Datos again. The four outputs put the movement first, the folio second, the code
    ''' third and the message fourth.
    ''' </summary>
    Public Function CLI_SP_CorrigeIngoCFDI_Pago(ByVal Datos As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_CorrigeIngoCFDI_Pago")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@Movimiento", "@Folio", "@iError", "@msg")
    End Function

    Public Function CLI_SP_Cotizacion_Timbrable(ByVal Movimiento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_Cotizacion_Timbrable")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        Return EjecutaConResultado(Cmd, "@iTimbrable", "@msg", "@Movimiento")
    End Function

    Public Function CLI_SP_Existe_Rel_CFDI_Sutitucion(ByVal Cve_Documento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_Existe_Rel_CFDI_Sutitucion")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Cve_Documento", Cve_Documento)
        Return EjecutaConResultado(Cmd, "@iExiste", "@Movimiento", "@msg")
    End Function

    Public Function CLI_SP_FacturaRemision(ByVal Movimiento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_FacturaRemision")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@Factura", "@msg")
    End Function

    ''' <summary>
    ''' The wrappers from here to CLI_SP_Genera_NC_CHQ_Dev take only the movement and the user, and
    ''' return code, message and movement in that order.
    ''' </summary>
    Public Function CLI_SP_GeneraAnticipoAutorizado(ByVal Movimiento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_GeneraAnticipoAutorizado")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    Public Function CLI_SP_GeneraDevolucionAutorizada(ByVal Movimiento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_GeneraDevolucionAutorizada")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    Public Function CLI_SP_GeneraNCRGarantiaAutorizada(ByVal Movimiento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_GeneraNCRGarantiaAutorizada")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    Public Function CLI_SP_GeneraNCR_DEVEFECAutorizada(ByVal Movimiento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_GeneraNCR_DEVEFECAutorizada")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    Public Function CLI_SP_GeneraNCargoAutorizada(ByVal Movimiento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_GeneraNCargoAutorizada")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    Public Function CLI_SP_GeneraNCreditoAutorizada(ByVal Movimiento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_GeneraNCreditoAutorizada")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    Public Function CLI_SP_GeneraNCreditoIAutorizada(ByVal Movimiento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_GeneraNCreditoIAutorizada")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    Public Function CLI_SP_Genera_NC_CHQ_Dev(ByVal Movimiento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_Genera_NC_CHQ_Dev")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    Public Function CLI_SP_GeneraFactura(ByVal Movimiento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_GeneraFactura")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@Factura", "@msg")
    End Function

    Public Function CLI_SP_GeneraFactura_InterCia(ByVal Movimiento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_GeneraFactura_InterCia")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@Factura", "@msg")
    End Function

    Public Function CLI_SP_GeneraFactura_Indirecta(ByVal Movimiento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_GeneraFactura_Indirecta")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@Factura", "@msg")
    End Function

    Public Function CLI_SP_GeneraRemision_InterCia(ByVal Movimiento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_GeneraRemision_InterCia")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@Remision", "@msg")
    End Function

    Public Function CLI_SP_GeneraFactura_Cot(ByVal Movimiento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_GeneraFactura_Cot")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Factura")
    End Function

    Public Function CLI_SP_GenerarPedidoVta(ByVal Movimiento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_GenerarPedidoVta")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        ' @PedidoVta, element 2, is a text output.
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@PedidoVta")
    End Function

    Public Function CLI_SP_Validar_PedidoVta_a_Facturar(ByVal Movimiento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_Validar_PedidoVta_a_Facturar")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    ''' <summary>
    ''' Returns an open reader on the shared connection.
    ''' </summary>
    Public Function CLI_SP_InfoCtaBancariasxMovto(ByVal Movimiento As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_InfoCtaBancariasxMovto")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        Return Cmd.ExecuteReader()
    End Function

    Public Function CLI_SP_InsertaANT_Captura(ByVal Datos As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_InsertaANT_Captura")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@Movimiento", "@Folio", "@iError", "@msg")
    End Function

    Public Function CLI_SP_InsertaNCA_Captura(ByVal Datos As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_InsertaNCA_Captura")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@Movimiento", "@Folio", "@iError", "@msg")
    End Function

    Public Function CLI_SP_InsertaCotizacion(ByVal Datos As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_InsertaCotizacion")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@Movimiento", "@Folio", "@iError", "@msg")
    End Function

    Public Function CLI_SP_InsertaRefacturacion(ByVal Datos As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_InsertaRefacturacion")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@Movimiento", "@Folio", "@iError", "@msg")
    End Function

    Public Function CLI_SP_InsertaRegistroPago(ByVal Datos As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_InsertaRegistroPago")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@Movimiento", "@Folio", "@iError", "@msg")
    End Function

    Public Function CLI_SP_InsertaDoctoVta(ByVal Datos As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_InsertaDoctoVta")
        AgregaParametrosArreglo(Cmd, Datos, "@id_empresa", "@id_sucursal", "@tipodocto", "@cliente", "@concepto", "@id_vendedor", "@fecha", "@FechaVencimiento", "@PlazoCredito", "@TipoVenta", "@Moneda", "@TipoCambio", "@c_UsoCFDI", "@c_MetPago", "@c_FormaPago", "@CtaBancaria", "@dirDireccion", "@dirEntreCalles", "@dirColonia", "@dirCiudad", "@dirEstado", "@dirc_Pais", "@dirc_CodigoPostal", "@OrdenCompra", "@Observaciones", "@Movimiento", "@TipoCliente", "@Renglon")
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@MovimientoNuevo", "@Folio", "@iError", "@msg")
    End Function

    ''' <summary>
    ''' Same 28 names and outputs as CLI_SP_InsertaDoctoVta, so both procedures read one Datos
    ''' layout.
    ''' </summary>
    Public Function CLI_SP_ModificaDoctoVta(ByVal Datos As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_ModificaDoctoVta")
        AgregaParametrosArreglo(Cmd, Datos, "@id_empresa", "@id_sucursal", "@tipodocto", "@cliente", "@concepto", "@id_vendedor", "@fecha", "@FechaVencimiento", "@PlazoCredito", "@TipoVenta", "@Moneda", "@TipoCambio", "@c_UsoCFDI", "@c_MetPago", "@c_FormaPago", "@CtaBancaria", "@dirDireccion", "@dirEntreCalles", "@dirColonia", "@dirCiudad", "@dirEstado", "@dirc_Pais", "@dirc_CodigoPostal", "@OrdenCompra", "@Observaciones", "@Movimiento", "@TipoCliente", "@Renglon")
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@MovimientoNuevo", "@Folio", "@iError", "@msg")
    End Function

    Public Function CLI_SP_ModificaCotizacion(ByVal Datos As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_ModificaCotizacion")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@Movimiento", "@Folio", "@iError", "@msg")
    End Function

    ''' <summary>
    ''' The related-CFDI table follows the unnamed Datos values. Parameters bind by name, so its
    ''' place in the list makes no difference.
    ''' </summary>
    Public Function CLI_SP_InsertaCHQ_DEVUELTO_Captura(ByVal Datos As Object, ByVal dtRelCfdi As DataTable) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_InsertaCHQ_DEVUELTO_Captura")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@dtCfdiRelacionados", dtRelCfdi)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@Movimiento", "@Folio", "@iError", "@msg")
    End Function

    ''' <summary>
    ''' Retencion goes as Float beside the unnamed Datos.
    ''' </summary>
    Public Function CLI_SP_InsertaNCRI_Captura(ByVal Datos As Object, ByVal Retencion As Double) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_InsertaNCRI_Captura")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@Retencion", Retencion)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@Movimiento", "@Folio", "@iError", "@msg")
    End Function

    Public Function CLI_SP_InsertaNCR_Captura(ByVal Datos As Object, ByVal Retencion As Double) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_InsertaNCR_Captura")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@Retencion", Retencion)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@Movimiento", "@Folio", "@iError", "@msg")
    End Function

    Public Function CLI_SP_InsertaNCR_DEVEFEC_Captura(ByVal Datos As Object, ByVal Retencion As Double) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_InsertaNCR_DEVEFEC_Captura")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@Retencion", Retencion)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@Movimiento", "@Folio", "@iError", "@msg")
    End Function

    ''' <summary>
    ''' Importe goes as Float. The output order here is code, message, movement.
    ''' </summary>
    Public Function CLI_SP_ModificaNCR_Captura(ByVal Datos As Object, ByVal Importe As Double) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_ModificaNCR_Captura")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@Importe", Importe)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    Public Function CLI_SP_ModificaNCR_DEVEFEC_Captura(ByVal Datos As Object, ByVal Retencion As Double) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_ModificaNCR_DEVEFEC_Captura")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@Retencion", Retencion)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    Public Function CLI_SP_ModificaANT_Captura(ByVal Datos As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_ModificaANT_Captura")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    Public Function CLI_SP_ModificaCHQ_DEVUELTO_Captura(ByVal Datos As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_ModificaCHQ_DEVUELTO_Captura")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    Public Function CLI_SP_ModificaNCA_Captura(ByVal Datos As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_ModificaNCA_Captura")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    Public Function CLI_SP_ModificaRegistroPago(ByVal Datos As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_ModificaRegistroPago")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    Public Function CLI_SP_ModificarRefacturacion(ByVal Datos As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_ModificarRefacturacion")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    Public Function CLI_SP_InsertaCliHistorialAutorizaciones(ByVal Movimiento As String, ByVal Tabla As String, ByVal Mensaje As String, ByVal MotivoCancelacion As String, ByVal Id_RazonCancelacion As String, ByVal TipoAutorizacion As String, ByVal Id_Solicita As Object, ByVal Id_Autoriza As Object, ByVal DeptoAutoriza As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_InsertaCliHistorialAutorizaciones")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Tabla", Tabla)
        AgregaParametro(Cmd, "@Mensaje", Mensaje)
        AgregaParametro(Cmd, "@MotivoCancelacion", MotivoCancelacion)
        AgregaParametro(Cmd, "@Id_RazonCancelacion", Id_RazonCancelacion)
        AgregaParametro(Cmd, "@TipoAutorizacion", TipoAutorizacion)
        AgregaParametro(Cmd, "@Id_Solicita", Id_Solicita)
        AgregaParametro(Cmd, "@Id_Autoriza", Id_Autoriza)
        AgregaParametro(Cmd, "@DeptoAutoriza", DeptoAutoriza)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Id_Autorizacion")
    End Function

    ''' <summary>
    ''' Fecha goes as DateTime and Extraccion as Int. The detail table must match the procedure's
    ''' table type by position.
    ''' </summary>
    Public Function CLI_SP_InsertaDevolucionCaptura(ByVal dtDetalle As DataTable, ByVal MovimientoFactura As String, ByVal Concepto As String, ByVal Fecha As Date, ByVal Extraccion As Integer) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_InsertaDevolucionCaptura")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@dtDetalle", dtDetalle)
        AgregaParametro(Cmd, "@MovimientoFactura", MovimientoFactura)
        AgregaParametro(Cmd, "@Concepto", Concepto)
        AgregaParametro(Cmd, "@Fecha", Fecha)
        AgregaParametro(Cmd, "@Extraccion", Extraccion)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    ''' <summary>
    ''' Fecha is a String here and goes as NVarChar, unlike the DateTime of the return capture
    ''' above.
    ''' </summary>
    Public Function CLI_SP_InsertaNCRGarantiaCaptura(ByVal dtDetalle As DataTable, ByVal MovimientoFactura As String, ByVal TipoGarantia As String, ByVal Concepto As String, ByVal Fecha As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_InsertaNCRGarantiaCaptura")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@dtDetalle", dtDetalle)
        AgregaParametro(Cmd, "@MovimientoFactura", MovimientoFactura)
        AgregaParametro(Cmd, "@TipoGarantia", TipoGarantia)
        AgregaParametro(Cmd, "@Concepto", Concepto)
        AgregaParametro(Cmd, "@Fecha", Fecha)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    ''' <summary>
    ''' Only three outputs: the movement is element 0 and the code element 1.
    ''' </summary>
    Public Function CLI_SP_InsertaProyCob(ByVal Datos As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_InsertaProyCob")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@Movimiento", "@iError", "@msg")
    End Function

    ''' <summary>
    ''' The rows of the collection projection (CLI_SP_Rpt_ProyCob) of the movement, written to an
    ''' Excel workbook as Exporta_a_Excel writes a grid.
    ''' </summary>
    Public Sub CLI_SP_Rpt_ProyCob(ByVal Empresa As String, ByVal Movimiento As String)
        ' Empresa comes from the caller rather than from Glb_Id_Empresa.
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_Rpt_ProyCob")
        AgregaParametro(Cmd, "@Id_Empresa", Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        ' The whole result is read first, so the connection is free before the grid is built.
        Dim dt As DataTable = LlenaDataSet(Cmd).Tables(0)
        ' The grid lives only in memory for the export and is disposed when the Using ends.
        ' AllowUserToAddRows False keeps the blank new-row line out of its rows.
        Using Grid As New DataGridView With {.Name = "ProyeccionCobranza", .AllowUserToAddRows = False}
            For Each Columna As DataColumn In dt.Columns
                ' One column per result column, named and headed with that column's name.
                Grid.Columns.Add(Columna.ColumnName, Columna.ColumnName)
            Next
            For Each Fila As DataRow In dt.Rows
                ' ItemArray holds the row's values in column order, which matches the columns just
                ' added.
                Grid.Rows.Add(Fila.ItemArray)
            Next
            Exporta_a_Excel(Grid)
        End Using
    End Sub

    ''' <summary>The names under which the client form's 42 values (Sql(0) to Sql(41) of
    ''' frmAbcClientes) go to the client procedures, in that order.</summary>
    Private ReadOnly NombresDatosCliente() As String = {
        "@Id_Empresa", "@Nombre", "@Rfc", "@NumRegIdTrib", "@c_Pais", "@Estado", "@Ciudad", "@Colonia", "@Direccion", "@EntreCalles",
        "@CodigoPostal", "@NoExterior", "@NoInterior", "@ListaPrecio", "@Plazo", "@LimiteCredito", "@DiaConsulta", "@DiaRevision", "@DiaPago",
        "@HoraRevisionIni", "@HoraRevisionFin", "@HoraCobroIni", "@HoraCobroFin", "@UsaIvaFrontera", "@c_MetodoPago", "@c_FormaPago",
        "@NumCtaPago", "@Id_Cliente", "@c_UsoCFDI", "@Id_Sucursal", "@DireccionS", "@c_PaisS", "@ColoniaS", "@CodigoPostalS", "@CiudadS",
        "@EstadoS", "@CodigoPostalS2", "@NoExteriorS", "@NoInteriorS", "@c_RegimenFiscal", "@Segmento", "@Canal"}

    Private Function ComandoCliente(ByVal NombreSP As String, ByVal Datos As Object) As SqlCommand
        Dim Cmd As SqlCommand = NuevoComandoSP(NombreSP)
        ' The form's values become an Object array, so any array or collection works as Datos.
        Dim Valores() As Object = CType(Datos, IEnumerable).Cast(Of Object).ToArray
        For i As Integer = 0 To NombresDatosCliente.Length - 1
            ' Exactly 42 parameters are always sent. A form with 40 values sends @Segmento and
            ' @Canal as NULL, and values past the 42nd are dropped. @Id_Empresa comes from element
            ' 0, not from Glb_Id_Empresa.
            AgregaParametro(Cmd, NombresDatosCliente(i), If(i < Valores.Length, Valores(i), Nothing))
        Next
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return Cmd
    End Function

    ''' <summary>A new client: element 0 is its new key (@Id_Cliente), 1 the result code.</summary>
    Public Function CLI_SP_InsertaCliente(ByVal Datos As Object) As String()
        ' @Id_Cliente (element 27) was already sent as input, so it becomes InputOutput with room
        ' for 250 characters and returns the new key as element 0. The code is element 1 and the
        ' message element 2.
        Return EjecutaConResultado(ComandoCliente("CLI_SP_InsertaCliente", Datos), "@Id_Cliente", "@iError", "@msg")
    End Function

    ''' <summary>Saves the client's changes: element 0 is the result code.</summary>
    Public Function CLI_SP_ModificaCliente(ByVal Datos As Object) As String()
        ' @iError and @msg are added as outputs after the 43 inputs; element 1 is the message.
        Return EjecutaConResultado(ComandoCliente("CLI_SP_ModificaCliente", Datos), "@iError", "@msg")
    End Function

    ''' <summary>Saves the client's credit (list, term, limit, days): element 0 is the result code.</summary>
    Public Function CLI_SP_AsignaCredito(ByVal Datos As Object) As String()
        ' Same 42 names as the client insert, so one Datos layout serves all three procedures.
        Return EjecutaConResultado(ComandoCliente("CLI_SP_AsignaCredito", Datos), "@iError", "@msg")
    End Function

    ''' <summary>
    ''' True when the expense request is locked for verification: the server's deadline (ten
    ''' working days from its approval, plus any extension granted) has passed. FechaVencimiento
    ''' gets that deadline, "" when the request has no approval date.
    ''' </summary>
    Public Function GastoComprobacionBloqueada(ByVal Solicitud As String, ByRef FechaVencimiento As String) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("GastoComprobacionBloqueada")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Solicitud", Solicitud)
        ' Neither output is sent in; both exist only to be read back after the call.
        AgregaSalida(Cmd, "@iBloqueada", SqlDbType.Int)
        AgregaSalida(Cmd, "@FechaVencimiento", SqlDbType.NVarChar)
        EjecutaSP(Cmd)
        FechaVencimiento = ValorSalida(Cmd, "@FechaVencimiento")
        ' Val of "" is 0, so a NULL @iBloqueada means not locked; any nonzero value locks.
        Return Val(ValorSalida(Cmd, "@iBloqueada")) <> 0
    End Function

    ''' <summary>
    ''' What the user is in sales: 1 seller, 2 coordinator, 3 anything else (sales manager,
    ''' systems), and sets Glb_Id_Vendedor to the user's seller key ("" when none).
    ''' </summary>
    Public Function EsCoordinador(ByVal Usuario As String) As Integer
        Dim Cmd As SqlCommand = NuevoComandoSP("EsCoordinador")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Usuario", Usuario)
        AgregaSalida(Cmd, "@iTipo", SqlDbType.Int)
        AgregaSalida(Cmd, "@Id_Vendedor", SqlDbType.NVarChar)
        EjecutaSP(Cmd)
        ' Trim removes any padding from the seller key before it is stored in the global.
        Glb_Id_Vendedor = ValorSalida(Cmd, "@Id_Vendedor").Trim
        Dim Tipo As Integer = CInt(Val(ValorSalida(Cmd, "@iTipo")))
        ' Any value other than 1 or 2 becomes 3, so a NULL @iTipo, read as 0, also returns 3.
        Return If(Tipo = 1 Or Tipo = 2, Tipo, 3)
    End Function

    ''' <summary>The sellers that the seller sees: himself, a coordinator's team, or all of them
    ''' for an empty key; with Todos the list starts with TODOS.</summary>
    Public Sub pubRellenarCboVendedoresCoord(ByVal Combo As ComboBox, ByVal Id_Vendedor As String, ByVal Todos As Boolean)
        Dim Cmd As SqlCommand = NuevoComandoSP("CargaVendedoresCoord")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        ' The key is trimmed before sending, so "V01  " goes as "V01". An empty key goes as "",
        ' not as NULL.
        AgregaParametro(Cmd, "@Id_Vendedor", Trim(Id_Vendedor))
        LlenaComboSP(Combo, Cmd, Todos)
    End Sub

    Public Function CLI_SP_InsertaRegistroCompensacion(ByVal Datos As Object, ByVal ListaOC As ListBox) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_InsertaRegistroCompensacion")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        ' TablaDeLista turns the list box's order numbers into a one-column table-valued
        ' parameter.
        AgregaParametro(Cmd, "@dtOrdenesCompra", TablaDeLista(ListaOC, "OC"))
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@Movimiento", "@Folio", "@iError", "@msg")
    End Function

    ''' <summary>
    ''' The movements go as a table-valued parameter; the outputs are in the usual order.
    ''' </summary>
    Public Function CLI_SP_LiberarFacturaReparto(ByVal dtMovimientos As DataTable) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_LiberarFacturaReparto")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@dtMovimientos", dtMovimientos)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    ''' <summary>
    ''' Opcion goes as Int; the reader stays open until the caller closes it.
    ''' </summary>
    Public Function CLI_SP_Listar_Facturas_AplicarPago(ByVal Sucursal As String, ByVal Cliente As String, ByVal Movimiento As String, ByVal Opcion As Integer) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_Listar_Facturas_AplicarPago")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Opcion", Opcion)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' The Object filters keep the caller's types; the dates go as text.
    ''' </summary>
    Public Function CLI_SP_Listar_Facturas_Evidencia(ByVal Sucursal As String, ByVal Cliente As String, ByVal Vendedor As String, ByVal Repartidor As String, ByVal Factura As String, ByVal TipoCliente As Object, ByVal TipoReparto As Object, ByVal FechaIni As String, ByVal FechaFin As String, ByVal VerFacturas As Object) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_Listar_Facturas_Evidencia")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@Vendedor", Vendedor)
        AgregaParametro(Cmd, "@Repartidor", Repartidor)
        AgregaParametro(Cmd, "@Factura", Factura)
        AgregaParametro(Cmd, "@TipoCliente", TipoCliente)
        AgregaParametro(Cmd, "@TipoReparto", TipoReparto)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        AgregaParametro(Cmd, "@VerFacturas", VerFacturas)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' The edited detail and the original detail go as two table-valued parameters, so the
    ''' procedure receives both versions of the lines in one call.
    ''' </summary>
    Public Function CLI_SP_ModificaDetalleCotizacion(ByVal dtDetalle As DataTable, ByVal dtDetalleOriginal As DataTable, ByVal Movimiento As String) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_ModificaDetalleCotizacion")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@dtDetalle", dtDetalle)
        AgregaParametro(Cmd, "@dtDetalleOriginal", dtDetalleOriginal)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConExito(Cmd)
    End Function

    ''' <summary>
    ''' Same pair of tables as the quotation detail above.
    ''' </summary>
    Public Function CLI_SP_ModificaDetalleDoctoVta(ByVal dtDetalle As DataTable, ByVal dtDetalleOriginal As DataTable, ByVal Movimiento As String) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_ModificaDetalleDoctoVta")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@dtDetalle", dtDetalle)
        AgregaParametro(Cmd, "@dtDetalleOriginal", dtDetalleOriginal)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConExito(Cmd)
    End Function

    ''' <summary>
    ''' Same pair of tables and the same result rule.
    ''' </summary>
    Public Function CLI_SP_ModificaDetalleDoctoVtaInterCia(ByVal dtDetalle As DataTable, ByVal dtDetalleOriginal As DataTable, ByVal Movimiento As String) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_ModificaDetalleDoctoVtaInterCia")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@dtDetalle", dtDetalle)
        AgregaParametro(Cmd, "@dtDetalleOriginal", dtDetalleOriginal)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConExito(Cmd)
    End Function

    Public Function CLI_SP_MostrarDoctosFacturacion(ByVal Datos As Object) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_MostrarDoctosFacturacion")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' Same unnamed layout as the invoicing documents above.
    ''' </summary>
    Public Function CLI_SP_MostrarDoctosRemisiones(ByVal Datos As Object) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_MostrarDoctosRemisiones")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' Ejercicio and Periodo go as Int.
    ''' </summary>
    Public Function CLI_SP_ProyCobGrl(ByVal Sucursal As String, ByVal Ejercicio As Integer, ByVal Periodo As Integer) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_ProyCobGrl")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Ejercicio", Ejercicio)
        AgregaParametro(Cmd, "@Periodo", Periodo)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' Unnamed Datos plus a detail table; the output order is code, message, movement.
    ''' </summary>
    Public Function CLI_SP_ProyectaDocCob(ByVal Datos As Object, ByVal dtDetalle As DataTable) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_ProyectaDocCob")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@dtDetalle", dtDetalle)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    ''' <summary>
    ''' Unnamed Datos only, with the same output order.
    ''' </summary>
    Public Function CLI_SP_ProyectaDocCobxMovto(ByVal Datos As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_ProyectaDocCobxMovto")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    ''' <summary>
    ''' Three filter tables go as table-valued parameters. An empty DataTable sends an empty table
    ''' with no rows.
    ''' </summary>
    Public Function CLI_SP_RPT_VENTAS_DIARIAS_DET(ByVal dtSegmentos As DataTable, ByVal dtCanales As DataTable, ByVal dtSucursales As DataTable, ByVal Sucursal As String, ByVal Moneda As String, ByVal FechaIni As String, ByVal FechaFin As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_RPT_VENTAS_DIARIAS_DET")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@dtSegmentos", dtSegmentos)
        AgregaParametro(Cmd, "@dtCanales", dtCanales)
        AgregaParametro(Cmd, "@dtSucursales", dtSucursales)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' Same three tables as the report above, with Estatus added as text.
    ''' </summary>
    Public Function CLI_SP_RPT_VENTAS_DIARIAS_DET_REMISIONES(ByVal dtSegmentos As DataTable, ByVal dtCanales As DataTable, ByVal dtSucursales As DataTable, ByVal Cliente As String, ByVal Moneda As String, ByVal FechaIni As String, ByVal FechaFin As String, ByVal Estatus As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_RPT_VENTAS_DIARIAS_DET_REMISIONES")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@dtSegmentos", dtSegmentos)
        AgregaParametro(Cmd, "@dtCanales", dtCanales)
        AgregaParametro(Cmd, "@dtSucursales", dtSucursales)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        AgregaParametro(Cmd, "@Estatus", Estatus)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' Only the client is sent beside the company.
    ''' </summary>
    Public Function CLI_SP_Rel_Suc_Ven_Cli(ByVal Cliente As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_Rel_Suc_Ven_Cli")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' Every result set comes back as a table of the DataSet, in order, and the connection is free
    ''' afterwards.
    ''' </summary>
    Public Function CLI_SP_Rpt_CobranzavsProyeccion(ByVal Sucursal As String, ByVal Cliente As String, ByVal Ejercicio As String, ByVal Mes As String, ByVal Moneda As String) As DataSet
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_Rpt_CobranzavsProyeccion")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@Ejercicio", Ejercicio)
        AgregaParametro(Cmd, "@Mes", Mes)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        Return LlenaDataSet(Cmd)
    End Function

    Public Function CLI_SP_Tiene_Promocion(ByVal Articulo As String, ByVal Cantidad As Double, ByVal Sucursal As String) As Integer
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_Tiene_Promocion")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Articulo", Articulo)
        AgregaParametro(Cmd, "@Cantidad", Cantidad)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaSalida(Cmd, "@iTienePromocion", SqlDbType.Int)
        EjecutaSP(Cmd)
        Return CInt(Val(ValorSalida(Cmd, "@iTienePromocion")))
    End Function

    ''' <summary>
    ''' Returns every result set as a table of the DataSet.
    ''' </summary>
    Public Function CLI_SP_TraerInfoPedidoVta(ByVal Movimiento As String) As DataSet
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_TraerInfoPedidoVta")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        Return LlenaDataSet(Cmd)
    End Function

    Public Function CLI_SP_TraerInfoPedidoVtaInterCia(ByVal Movimiento As String) As DataSet
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_TraerInfoPedidoVtaInterCia")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        Return LlenaDataSet(Cmd)
    End Function

    Public Function CLI_SP_UUID_Temp() As String
        Dim Cmd As SqlCommand = NuevoComandoSP("CLI_SP_UUID_Temp")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaSalida(Cmd, "@sXml", SqlDbType.NVarChar)
        EjecutaSP(Cmd)
        Return ValorSalida(Cmd, "@sXml")
    End Function

    ''' <summary>
    ''' IVA8, IVA16, Subtotal and Total go as NVarChar text, as the caller formats them. EsXML and
    ''' Comprobante keep the caller's type, and a Byte() goes as VarBinary.
    ''' </summary>
    Public Sub COMP_SP_ABC_Comprobacion_Gastos(ByVal Solicitud As String, ByVal Renglon As Integer, ByVal Fecha As String, ByVal Cuenta As String, ByVal TipoGasto As String, ByVal Estatus As String, ByVal IVA8 As String, ByVal IVA16 As String, ByVal Subtotal As String, ByVal Total As String, ByVal EsXML As Object, ByVal Comprobante As Object, ByVal Opcion As Integer)
        Dim Cmd As SqlCommand = NuevoComandoSP("COMP_SP_ABC_Comprobacion_Gastos")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Solicitud", Solicitud)
        AgregaParametro(Cmd, "@Renglon", Renglon)
        AgregaParametro(Cmd, "@Fecha", Fecha)
        AgregaParametro(Cmd, "@Cuenta", Cuenta)
        AgregaParametro(Cmd, "@TipoGasto", TipoGasto)
        AgregaParametro(Cmd, "@Estatus", Estatus)
        AgregaParametro(Cmd, "@IVA8", IVA8)
        AgregaParametro(Cmd, "@IVA16", IVA16)
        AgregaParametro(Cmd, "@Subtotal", Subtotal)
        AgregaParametro(Cmd, "@Total", Total)
        AgregaParametro(Cmd, "@EsXML", EsXML)
        AgregaParametro(Cmd, "@Comprobante", Comprobante)
        AgregaParametro(Cmd, "@Opcion", Opcion)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        EjecutaSP(Cmd)
    End Sub

    Public Function COMP_SP_ABC_Liga_Origen(ByVal Opcion As Integer, ByVal SolicitudOrigen As String, ByVal Solicitud As String, ByVal Renglon As Object, ByVal Importe As String, ByRef Mensaje As String) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("COMP_SP_ABC_Liga_Origen")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Opcion", Opcion)
        AgregaParametro(Cmd, "@SolicitudOrigen", SolicitudOrigen)
        AgregaParametro(Cmd, "@Solicitud", Solicitud)
        AgregaParametro(Cmd, "@Renglon", Renglon)
        AgregaParametro(Cmd, "@Importe", Importe)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        ' Avisar False keeps EjecutaConExito silent. The message comes back through Mensaje: the
        ' procedure's @msg, or the exception text after a server error.
        Dim Exito As Boolean = EjecutaConExito(Cmd, False)
        Mensaje = ValorSalida(Cmd, "@msg")
        Return Exito
    End Function

    ''' <summary>
    ''' Usuario comes from the caller here, not from Glb_Usuario.
    ''' </summary>
    Public Sub COMP_SP_ABC_SOLICITUD(ByVal Solicitud As String, ByVal Monto As String, ByVal Opcion As Integer, ByVal Usuario As String)
        Dim Cmd As SqlCommand = NuevoComandoSP("COMP_SP_ABC_SOLICITUD")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Solicitud", Solicitud)
        AgregaParametro(Cmd, "@Monto", Monto)
        AgregaParametro(Cmd, "@Opcion", Opcion)
        AgregaParametro(Cmd, "@Usuario", Usuario)
        EjecutaSP(Cmd)
    End Sub

    ''' <summary>
    ''' Monto, Cuenta and FechaPago are Object and keep the caller's type. Nothing comes back, and a
    ''' server error reaches the caller.
    ''' </summary>
    Public Sub COMP_SP_Aprueba_Gasto(ByVal Solicitud As String, ByVal Monto As Object, ByVal Cuenta As Object, ByVal Id_Usuario As String, ByVal FechaPago As Object, ByVal Comentario As String)
        Dim Cmd As SqlCommand = NuevoComandoSP("COMP_SP_Aprueba_Gasto")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Solicitud", Solicitud)
        AgregaParametro(Cmd, "@Monto", Monto)
        AgregaParametro(Cmd, "@Cuenta", Cuenta)
        AgregaParametro(Cmd, "@Id_Usuario", Id_Usuario)
        AgregaParametro(Cmd, "@FechaPago", FechaPago)
        AgregaParametro(Cmd, "@Comentario", Comentario)
        EjecutaSP(Cmd)
    End Sub

    ''' <summary>
    ''' Nineteen values go as given, the company and the user among them. Object arguments keep
    ''' their runtime types, and Nothing becomes NULL.
    ''' </summary>
    Public Sub COMP_SP_Inserta_Gasto(ByVal Empresa As Object, ByVal Sucursal As String, ByVal Solicitud As Object, ByVal Solicitante As String, ByVal Monto As Object, ByVal Concepto As String, ByVal Comentarios As String, ByVal Moneda As String, ByVal TipoCambio As Object, ByVal Usuario As String, ByVal TipoGasto As String, ByVal CuentaCargo As String, ByVal Id_Empleado As Object, ByVal Fecha As Object, ByVal CuentaDestino As String, ByVal BeneficiarioDestino As String, ByVal BancoDestino As String, ByVal FechaSalida As Object, ByVal FechaRetorno As Object)
        Dim Cmd As SqlCommand = NuevoComandoSP("COMP_SP_Inserta_Gasto")
        AgregaParametro(Cmd, "@Id_Empresa", Empresa)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Solicitud", Solicitud)
        AgregaParametro(Cmd, "@Solicitante", Solicitante)
        AgregaParametro(Cmd, "@Monto", Monto)
        AgregaParametro(Cmd, "@Concepto", Concepto)
        AgregaParametro(Cmd, "@Comentarios", Comentarios)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        AgregaParametro(Cmd, "@TipoCambio", TipoCambio)
        AgregaParametro(Cmd, "@Usuario", Usuario)
        AgregaParametro(Cmd, "@TipoGasto", TipoGasto)
        AgregaParametro(Cmd, "@CuentaCargo", CuentaCargo)
        AgregaParametro(Cmd, "@Id_Empleado", Id_Empleado)
        AgregaParametro(Cmd, "@Fecha", Fecha)
        AgregaParametro(Cmd, "@CuentaDestino", CuentaDestino)
        AgregaParametro(Cmd, "@BeneficiarioDestino", BeneficiarioDestino)
        AgregaParametro(Cmd, "@BancoDestino", BancoDestino)
        AgregaParametro(Cmd, "@FechaSalida", FechaSalida)
        AgregaParametro(Cmd, "@FechaRetorno", FechaRetorno)
        EjecutaSP(Cmd)
    End Sub

    ''' <summary>
    ''' Usuario and Id_Empleado come from the caller.
    ''' </summary>
    Public Sub COMP_SP_Inserta_Reembolso(ByVal Solicitud As Object, ByVal Usuario As String, ByVal Id_Empleado As Object)
        Dim Cmd As SqlCommand = NuevoComandoSP("COMP_SP_Inserta_Reembolso")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Solicitud", Solicitud)
        AgregaParametro(Cmd, "@Usuario", Usuario)
        AgregaParametro(Cmd, "@Id_Empleado", Id_Empleado)
        EjecutaSP(Cmd)
    End Sub

    ''' <summary>
    ''' SoloExcedente goes as Bit and Dias as Int.
    ''' </summary>
    Public Function COMP_SP_Listar_Solicitudes_Origen(ByVal Importe As Object, ByVal FechaDeposito As Object, ByVal Busqueda As String, ByVal SoloExcedente As Boolean, ByVal Dias As Integer, ByVal SolicitudAbierta As Object) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("COMP_SP_Listar_Solicitudes_Origen")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Importe", Importe)
        AgregaParametro(Cmd, "@FechaDeposito", FechaDeposito)
        AgregaParametro(Cmd, "@Busqueda", Busqueda)
        AgregaParametro(Cmd, "@SoloExcedente", SoloExcedente)
        AgregaParametro(Cmd, "@Dias", Dias)
        AgregaParametro(Cmd, "@SolicitudAbierta", SolicitudAbierta)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' DiasOtorgados is Object. A False has already been shown, with the procedure's name as the
    ''' title.
    ''' </summary>
    Public Function COMP_SP_Prorroga_Comprobacion(ByVal Solicitud As String, ByVal DiasOtorgados As Object, ByVal Usuario As String) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("COMP_SP_Prorroga_Comprobacion")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Solicitud", Solicitud)
        AgregaParametro(Cmd, "@DiasOtorgados", DiasOtorgados)
        AgregaParametro(Cmd, "@Usuario", Usuario)
        Return EjecutaConExito(Cmd)
    End Function

    ''' <summary>
    ''' Usuario comes from the caller; a server error is not caught.
    ''' </summary>
    Public Sub COMP_SP_Verificando_Comprobacion(ByVal Solicitud As String, ByVal Usuario As String)
        Dim Cmd As SqlCommand = NuevoComandoSP("COMP_SP_Verificando_Comprobacion")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Solicitud", Solicitud)
        AgregaParametro(Cmd, "@Usuario", Usuario)
        EjecutaSP(Cmd)
    End Sub

    ''' <summary>
    ''' Id_Usuario is Object and keeps the caller's type.
    ''' </summary>
    Public Sub COMP_SP_CancelaGastos(ByVal Solicitud As String, ByVal Id_Usuario As Object)
        Dim Cmd As SqlCommand = NuevoComandoSP("COMP_SP_CancelaGastos")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Solicitud", Solicitud)
        AgregaParametro(Cmd, "@Id_Usuario", Id_Usuario)
        EjecutaSP(Cmd)
    End Sub

    Public Function DameCliSaldoDocumento(ByVal Cliente As String, ByVal Cve_Movimiento As String, ByVal Cve_Documento As String, Optional ByVal Transaccion As SqlTransaction = Nothing) As Double
        ' The optional transaction lets a caller read the balance inside its own transaction on
        ' the shared connection.
        Dim Cmd As SqlCommand = NuevoComandoSP("DameCliSaldoDocumento", Transaccion)
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@Cve_Movimiento", Cve_Movimiento)
        AgregaParametro(Cmd, "@Cve_Documento", Cve_Documento)
        ' @Saldo is Decimal(18,4), and Val reads its text, so a NULL balance returns 0.
        AgregaSalida(Cmd, "@Saldo", SqlDbType.Decimal)
        EjecutaSP(Cmd)
        Return Val(ValorSalida(Cmd, "@Saldo"))
    End Function

    Public Function DameEstatusCLI_EdoCta(ByVal Cve_Documento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("DameEstatusCLI_EdoCta")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Cve_Documento", Cve_Documento)
        ' At least eight elements, so callers can read up to element 7 even when nothing is found.
        Return PrimeraFilaComoArreglo(Cmd, 8)
    End Function

    Public Function DameEstatusPedidoVenta(ByVal Movimiento As String) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("DameEstatusPedidoVenta")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        ' At least eight elements, as for the account status above.
        Return PrimeraFilaComoArreglo(Cmd, 8)
    End Function

    Public Function DameEstatusProyeccionCobranza(ByVal Movimiento As String) As Integer
        Dim Cmd As SqlCommand = NuevoComandoSP("DameEstatusProyeccionCobranza")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        ' A NULL @iEstatus returns 0.
        AgregaSalida(Cmd, "@iEstatus", SqlDbType.Int)
        EjecutaSP(Cmd)
        Return CInt(Val(ValorSalida(Cmd, "@iEstatus")))
    End Function

    Public Function ExisteCliSolicitudAutorizacion(ByVal Documento As String, ByVal Tabla As String, ByVal TipoAutorizacion As String) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("ExisteCliSolicitudAutorizacion")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Documento", Documento)
        AgregaParametro(Cmd, "@Tabla", Tabla)
        AgregaParametro(Cmd, "@TipoAutorizacion", TipoAutorizacion)
        AgregaSalida(Cmd, "@iExiste", SqlDbType.Int)
        EjecutaSP(Cmd)
        ' Any positive count is True; zero, a negative value or NULL is False.
        Return (CInt(Val(ValorSalida(Cmd, "@iExiste")))) > 0
    End Function

    Public Function ExisteCliente(ByVal Cliente As String, ByVal Rfc As String, ByVal Nombre As String) As Integer
        Dim Cmd As SqlCommand = NuevoComandoSP("ExisteCliente")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@Rfc", Rfc)
        AgregaParametro(Cmd, "@Nombre", Nombre)
        AgregaSalida(Cmd, "@iExiste", SqlDbType.Int)
        EjecutaSP(Cmd)
        ' The raw value of @iExiste is returned, and NULL gives 0.
        Return CInt(Val(ValorSalida(Cmd, "@iExiste")))
    End Function

    Public Function ExisteClienteClabeNombre(ByVal Clabe As String) As String
        Dim Cmd As SqlCommand = NuevoComandoSP("ExisteClienteClabeNombre")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Clabe", Clabe)
        AgregaSalida(Cmd, "@msg", SqlDbType.NVarChar)
        EjecutaSP(Cmd)
        ' The answer comes back in @msg; NULL returns "".
        Return ValorSalida(Cmd, "@msg")
    End Function

    ''' <summary>
    ''' Id goes as Int; the outputs are in the usual order.
    ''' </summary>
    Public Function GRAL_SP_EliminaCPostales(ByVal Id As Integer) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("GRAL_SP_EliminaCPostales")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Id", Id)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    Public Function GRAL_SP_InsertaCPostales(ByVal Datos As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("GRAL_SP_InsertaCPostales")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    ''' <summary>
    ''' Two tables go as table-valued parameters and Opcion as Int. The Boolean result is
    ''' EjecutaConExito's.
    ''' </summary>
    Public Function RBT_ABC_Rebates(ByVal NumeroContrato As String, ByVal NombreContrato As String, ByVal FechaInicio As Object, ByVal FechaFin As Object, ByVal Opcion As Integer, ByVal TipoRebate As String, ByVal dtRebatesDet As DataTable, ByVal dtRebatesConfig As DataTable) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("RBT_ABC_Rebates")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@NumeroContrato", NumeroContrato)
        AgregaParametro(Cmd, "@NombreContrato", NombreContrato)
        AgregaParametro(Cmd, "@FechaInicio", FechaInicio)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        AgregaParametro(Cmd, "@Opcion", Opcion)
        AgregaParametro(Cmd, "@TipoRebate", TipoRebate)
        AgregaParametro(Cmd, "@dtRebatesDet", dtRebatesDet)
        AgregaParametro(Cmd, "@dtRebatesConfig", dtRebatesConfig)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConExito(Cmd)
    End Function

    Public Sub RBT_Actualiza_Img_Facturas(ByVal NumeroContrato As String, ByVal Factura As String, ByVal Periodo As Object, ByVal Imagen As Byte())
        Dim Cmd As SqlCommand = NuevoComandoSP("RBT_Actualiza_Img_Facturas")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@NumeroContrato", NumeroContrato)
        AgregaParametro(Cmd, "@Factura", Factura)
        AgregaParametro(Cmd, "@Periodo", Periodo)
        ' The image bytes go as VarBinary.
        AgregaParametro(Cmd, "@Imagen", Imagen)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        EjecutaSP(Cmd)
    End Sub

    ''' <summary>
    ''' Contract and user only; a server error is not caught.
    ''' </summary>
    Public Sub RBT_Autoriza_Rebates(ByVal NumeroContrato As String)
        Dim Cmd As SqlCommand = NuevoComandoSP("RBT_Autoriza_Rebates")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@NumeroContrato", NumeroContrato)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        EjecutaSP(Cmd)
    End Sub

    ''' <summary>
    ''' Same parameters as the authorization above.
    ''' </summary>
    Public Sub RBT_CalcularCobroRebate(ByVal NumeroContrato As String)
        Dim Cmd As SqlCommand = NuevoComandoSP("RBT_CalcularCobroRebate")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@NumeroContrato", NumeroContrato)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        EjecutaSP(Cmd)
    End Sub

    ''' <summary>
    ''' Opcion goes as Int.
    ''' </summary>
    Public Sub RBT_Genera_Nota_Provision(ByVal NumeroContrato As String, ByVal Opcion As Integer)
        Dim Cmd As SqlCommand = NuevoComandoSP("RBT_Genera_Nota_Provision")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@NumeroContrato", NumeroContrato)
        AgregaParametro(Cmd, "@Opcion", Opcion)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        EjecutaSP(Cmd)
    End Sub

    ''' <summary>
    ''' Unnamed Datos; code, message, movement.
    ''' </summary>
    Public Function RBT_SP_Inserta_Articulos_Rbts(ByVal Datos As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("RBT_SP_Inserta_Articulos_Rbts")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@iError", "@msg", "@Movimiento")
    End Function

    ''' <summary>
    ''' Returns every result set as a table of the DataSet.
    ''' </summary>
    Public Function RBT_VerDetalle(ByVal NumeroContrato As String) As DataSet
        Dim Cmd As SqlCommand = NuevoComandoSP("RBT_VerDetalle")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@NumeroContrato", NumeroContrato)
        Return LlenaDataSet(Cmd)
    End Function

    ''' <summary>
    ''' Returns every result set as a table of the DataSet.
    ''' </summary>
    Public Function rbt_GetXMLRebate(ByVal NumeroContrato As String) As DataSet
        Dim Cmd As SqlCommand = NuevoComandoSP("rbt_GetXMLRebate")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@NumeroContrato", NumeroContrato)
        Return LlenaDataSet(Cmd)
    End Function

    ''' <summary>
    ''' Only the first result set is returned, as a DataTable; any others are dropped.
    ''' </summary>
    Public Function ROP_SPR_Cobranza_EficienciaSemanal(ByVal dtSegmentos As DataTable, ByVal dtCanales As DataTable, ByVal dtSucursales As DataTable, ByVal Familias As String, ByVal Moneda As String, ByVal FechaIni As String, ByVal FechaFin As String) As DataTable
        Dim Cmd As SqlCommand = NuevoComandoSP("ROP_SPR_Cobranza_EficienciaSemanal")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@dtSegmentos", dtSegmentos)
        AgregaParametro(Cmd, "@dtCanales", dtCanales)
        AgregaParametro(Cmd, "@dtSucursales", dtSucursales)
        AgregaParametro(Cmd, "@Familias", Familias)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        Return LlenaDataSet(Cmd).Tables(0)
    End Function

    ''' <summary>
    ''' Consolidado goes as Bit; the dates go as text.
    ''' </summary>
    Public Function ROP_SPR_Cobranza_ObjPorReprogramadosSucursalDetalle(ByVal Consolidado As Boolean, ByVal Sucursal As String, ByVal Moneda As String, ByVal FechaIni As String, ByVal FechaFin As String) As DataSet
        Dim Cmd As SqlCommand = NuevoComandoSP("ROP_SPR_Cobranza_ObjPorReprogramadosSucursalDetalle")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Consolidado", Consolidado)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        Return LlenaDataSet(Cmd)
    End Function

    ''' <summary>
    ''' Three filter tables, with Consolidado as Bit; the reader stays open until closed.
    ''' </summary>
    Public Function ROP_SPR_Cobranza_ObjPorVencerSucursal(ByVal Consolidado As Boolean, ByVal dtSegmentos As DataTable, ByVal dtCanales As DataTable, ByVal dtSucursales As DataTable, ByVal Criterio As String, ByVal Moneda As String, ByVal FechaIni As String, ByVal FechaFin As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("ROP_SPR_Cobranza_ObjPorVencerSucursal")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Consolidado", Consolidado)
        AgregaParametro(Cmd, "@dtSegmentos", dtSegmentos)
        AgregaParametro(Cmd, "@dtCanales", dtCanales)
        AgregaParametro(Cmd, "@dtSucursales", dtSucursales)
        AgregaParametro(Cmd, "@Criterio", Criterio)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        Return Cmd.ExecuteReader()
    End Function

    Public Function ROP_SPR_Cobranza_ObjPorVencerSucursalDetalle(ByVal Consolidado As Boolean, ByVal Sucursal As String, ByVal Moneda As String, ByVal FechaIni As String, ByVal FechaFin As String) As DataSet
        Dim Cmd As SqlCommand = NuevoComandoSP("ROP_SPR_Cobranza_ObjPorVencerSucursalDetalle")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Consolidado", Consolidado)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        Return LlenaDataSet(Cmd)
    End Function

    ''' <summary>
    ''' Consolidado is Integer here and goes as Int, while the wrappers around it send it as Bit.
    ''' </summary>
    Public Function ROP_SPR_Cobranza_ObjReprogramadosSucursal(ByVal Consolidado As Integer, ByVal dtSegmentos As DataTable, ByVal dtCanales As DataTable, ByVal dtSucursales As DataTable, ByVal Ruta As String, ByVal Moneda As String, ByVal FechaIni As String, ByVal FechaFin As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("ROP_SPR_Cobranza_ObjReprogramadosSucursal")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Consolidado", Consolidado)
        AgregaParametro(Cmd, "@dtSegmentos", dtSegmentos)
        AgregaParametro(Cmd, "@dtCanales", dtCanales)
        AgregaParametro(Cmd, "@dtSucursales", dtSucursales)
        AgregaParametro(Cmd, "@Ruta", Ruta)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' Same filter tables as the reprogrammed report, with Consolidado as Bit.
    ''' </summary>
    Public Function ROP_SPR_Cobranza_ObjTotalesSucursal(ByVal Consolidado As Boolean, ByVal dtSegmentos As DataTable, ByVal dtCanales As DataTable, ByVal dtSucursales As DataTable, ByVal Sucursal As String, ByVal Moneda As String, ByVal FechaIni As String, ByVal FechaFin As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("ROP_SPR_Cobranza_ObjTotalesSucursal")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Consolidado", Consolidado)
        AgregaParametro(Cmd, "@dtSegmentos", dtSegmentos)
        AgregaParametro(Cmd, "@dtCanales", dtCanales)
        AgregaParametro(Cmd, "@dtSucursales", dtSucursales)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' Returns an open reader on the shared connection.
    ''' </summary>
    Public Function ROP_SPR_Cobranza_ObjTotalesSucursalDetalle(ByVal Consolidado As Boolean, ByVal Sucursal As String, ByVal Moneda As String, ByVal FechaIni As String, ByVal FechaFin As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("ROP_SPR_Cobranza_ObjTotalesSucursalDetalle")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Consolidado", Consolidado)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' The company and InterCia both come from the caller, as text.
    ''' </summary>
    Public Function RPT_SP_ANALISIS_COBRANZA(ByVal Empresa As String, ByVal FechaIni As String, ByVal FechaFin As String, ByVal Sucursal As String, ByVal InterCia As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("RPT_SP_ANALISIS_COBRANZA")
        AgregaParametro(Cmd, "@Id_Empresa", Empresa)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@InterCia", InterCia)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' The parameters are added in a different order from the other reports, which has no effect
    ''' because they bind by name.
    ''' </summary>
    Public Function RPT_SP_ANALISIS_COB_DETALLE(ByVal Consulta As String, ByVal Valor As String, ByVal Dia As String, ByVal Empresa As String, ByVal FechaIni As String, ByVal FechaFin As String, ByVal Sucursal As String, ByVal InterCia As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("RPT_SP_ANALISIS_COB_DETALLE")
        AgregaParametro(Cmd, "@Consulta", Consulta)
        AgregaParametro(Cmd, "@Valor", Valor)
        AgregaParametro(Cmd, "@Dia", Dia)
        AgregaParametro(Cmd, "@Id_Empresa", Empresa)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@InterCia", InterCia)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' Every filter goes as text.
    ''' </summary>
    Public Function RPT_SP_COBRANZADIARIA(ByVal FechaIni As String, ByVal FechaFin As String, ByVal Sucursal As String, ByVal Cliente As String, ByVal Estatus As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("RPT_SP_COBRANZADIARIA")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@Estatus", Estatus)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' The folio is added before the company; since parameters bind by name, the order has no
    ''' effect.
    ''' </summary>
    Public Function RPT_SP_DOCUMENTO_DETALLE(ByVal Folio As String, ByVal Empresa As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("RPT_SP_DOCUMENTO_DETALLE")
        AgregaParametro(Cmd, "@Folio", Folio)
        AgregaParametro(Cmd, "@Id_Empresa", Empresa)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' FechaFin goes as text.
    ''' </summary>
    Public Function RPT_SP_FACTURASPEND(ByVal FechaFin As String, ByVal Sucursal As String, ByVal Cliente As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("RPT_SP_FACTURASPEND")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' Id_Vendedor and Id_Tipo are Object and keep the caller's type.
    ''' </summary>
    Public Function RPT_SP_FACTURAS_SUCURSAL(ByVal FechaIni As String, ByVal FechaFin As String, ByVal Sucursal As String, ByVal Id_Vendedor As Object, ByVal Id_Tipo As Object, ByVal Cliente As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("RPT_SP_FACTURAS_SUCURSAL")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Id_Vendedor", Id_Vendedor)
        AgregaParametro(Cmd, "@Id_Tipo", Id_Tipo)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' The company and the currency are Object and come from the caller.
    ''' </summary>
    Public Function RPT_SP_FACT_COBRO_X_FACTURA(ByVal Empresa As Object, ByVal Moneda As Object, ByVal FechaIni As String, ByVal FechaFin As String, ByVal Sucursal As String, ByVal Cliente As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("RPT_SP_FACT_COBRO_X_FACTURA")
        AgregaParametro(Cmd, "@Id_Empresa", Empresa)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' FechaFin goes as DateTime, SaldoInicial as Float and SoloVencidos as text.
    ''' </summary>
    Public Function RPT_SP_HISTORIAL_CARTERA(ByVal Sucursal As String, ByVal Cliente As String, ByVal Vendedor As String, ByVal FechaFin As Date, ByVal Moneda As String, ByVal SoloVencidos As String, ByVal SaldoInicial As Double) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("RPT_SP_HISTORIAL_CARTERA")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@Vendedor", Vendedor)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        AgregaParametro(Cmd, "@SoloVencidos", SoloVencidos)
        AgregaParametro(Cmd, "@SaldoInicial", SaldoInicial)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' The dates go as DateTime here, while the daily-sales reports above take them as text.
    ''' </summary>
    Public Function RPT_SP_VENTAS_INDIRECTAS_DIARIAS_DET(ByVal Sucursal As String, ByVal Cliente As String, ByVal Moneda As String, ByVal FechaIni As Date, ByVal FechaFin As Date) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("RPT_SP_VENTAS_INDIRECTAS_DIARIAS_DET")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' The dates go as DateTime; Depto goes as text.
    ''' </summary>
    Public Function RPT_SP_VENTAS_X_CLIENTE_1(ByVal Sucursal As String, ByVal Cliente As String, ByVal Id_Vendedor As String, ByVal Depto As String, ByVal FechaIni As Date, ByVal FechaFin As Date, ByVal Moneda As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("RPT_SP_VENTAS_X_CLIENTE_1")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@Id_Vendedor", Id_Vendedor)
        AgregaParametro(Cmd, "@Depto", Depto)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        Return Cmd.ExecuteReader()
    End Function

    Public Function RPT_SP_VENTAS_X_VENDEDOR_1(ByVal Sucursal As String, ByVal Cliente As String, ByVal Id_Vendedor As String, ByVal Depto As String, ByVal FechaIni As Date, ByVal FechaFin As Date, ByVal Moneda As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("RPT_SP_VENTAS_X_VENDEDOR_1")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@Id_Vendedor", Id_Vendedor)
        AgregaParametro(Cmd, "@Depto", Depto)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        Return Cmd.ExecuteReader()
    End Function

    Public Function RPT_SP_VENTAS_X_SUCURSAL_1(ByVal Cliente As String, ByVal Id_Vendedor As String, ByVal Depto As String, ByVal FechaIni As Date, ByVal FechaFin As Date, ByVal Moneda As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("RPT_SP_VENTAS_X_SUCURSAL_1")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@Id_Vendedor", Id_Vendedor)
        AgregaParametro(Cmd, "@Depto", Depto)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' The _LTS variants return a filled DataSet, so the connection is free when they return.
    ''' </summary>
    Public Function RPT_SP_VENTAS_X_CLIENTE_LTS(ByVal Sucursal As String, ByVal Cliente As String, ByVal Id_Vendedor As String, ByVal FechaIni As String, ByVal FechaFin As String, ByVal Moneda As String) As DataSet
        Dim Cmd As SqlCommand = NuevoComandoSP("RPT_SP_VENTAS_X_CLIENTE_LTS")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@Id_Vendedor", Id_Vendedor)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        Return LlenaDataSet(Cmd)
    End Function

    Public Function RPT_SP_VENTAS_X_VENDEDOR_LTS(ByVal Sucursal As String, ByVal Cliente As String, ByVal Id_Vendedor As String, ByVal FechaIni As String, ByVal FechaFin As String, ByVal Moneda As String) As DataSet
        Dim Cmd As SqlCommand = NuevoComandoSP("RPT_SP_VENTAS_X_VENDEDOR_LTS")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@Id_Vendedor", Id_Vendedor)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        Return LlenaDataSet(Cmd)
    End Function

    Public Function RPT_SP_VENTAS_X_SUCURSAL_LTS(ByVal Cliente As String, ByVal Id_Vendedor As String, ByVal FechaIni As String, ByVal FechaFin As String, ByVal Moneda As String) As DataSet
        Dim Cmd As SqlCommand = NuevoComandoSP("RPT_SP_VENTAS_X_SUCURSAL_LTS")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@Id_Vendedor", Id_Vendedor)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        Return LlenaDataSet(Cmd)
    End Function

    ''' <summary>
    ''' Only the first table is returned. Id_Cuenta goes as Int and Importe as Float.
    ''' </summary>
    Public Function Rellena_Asistente(ByVal TipoAsistente As String, ByVal Id_Cuenta As Integer, ByVal Importe As Double) As DataTable
        Dim Cmd As SqlCommand = NuevoComandoSP("Rellena_Asistente")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@TipoAsistente", TipoAsistente)
        AgregaParametro(Cmd, "@Id_Cuenta", Id_Cuenta)
        AgregaParametro(Cmd, "@Importe", Importe)
        Return LlenaDataSet(Cmd).Tables(0)
    End Function

    ''' <summary>
    ''' Unnamed Datos. EjecutaSP passes any server error on to the caller.
    ''' </summary>
    Public Sub SP_AutorizaCliHistorialAutorizaciones(ByVal Datos As Object)
        Dim Cmd As SqlCommand = NuevoComandoSP("SP_AutorizaCliHistorialAutorizaciones")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        EjecutaSP(Cmd)
    End Sub

    ''' <summary>
    ''' Numero goes as Int.
    ''' </summary>
    Public Function SP_Cancelar_Aplicacion(ByVal Cve_Documento As String, ByVal Numero As Integer) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("SP_Cancelar_Aplicacion")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Cve_Documento", Cve_Documento)
        AgregaParametro(Cmd, "@Numero", Numero)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConExito(Cmd)
    End Function

    ''' <summary>
    ''' Numero goes as Int; a False has already been shown.
    ''' </summary>
    Public Function SP_Desaplicar_TesoCaptura(ByVal Movimiento As String, ByVal Numero As Integer) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("SP_Desaplicar_TesoCaptura")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Numero", Numero)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConExito(Cmd)
    End Function

    Public Function SP_GeneraCadenaDevolucionTXTPAC(ByVal Movimiento As String) As String
        Dim Cmd As SqlCommand = NuevoComandoSP("SP_GeneraCadenaDevolucionTXTPAC")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaSalida(Cmd, "@sCadena", SqlDbType.NVarChar)
        EjecutaSP(Cmd)
        Return ValorSalida(Cmd, "@sCadena")
    End Function

    Public Function SP_GeneraCadenaTXTPAC(ByVal Movimiento As String) As String
        Dim Cmd As SqlCommand = NuevoComandoSP("SP_GeneraCadenaTXTPAC")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaSalida(Cmd, "@sCadena", SqlDbType.NVarChar)
        EjecutaSP(Cmd)
        Return ValorSalida(Cmd, "@sCadena")
    End Function

    ''' <summary>
    ''' Cadena goes as NVarChar of its own length.
    ''' </summary>
    Public Function SP_GeneraTXTPAC(ByVal Cadena As String, ByVal Movimiento As String) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("SP_GeneraTXTPAC")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Cadena", Cadena)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConExito(Cmd)
    End Function

    ''' <summary>
    ''' Outputs are movement, folio, code and message, as in the capture inserts.
    ''' </summary>
    Public Function SP_InsertaServicioContrato(ByVal Datos As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("SP_InsertaServicioContrato")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@Movimiento", "@Folio", "@iError", "@msg")
    End Function

    ''' <summary>
    ''' Same unnamed layout and outputs as the insert above.
    ''' </summary>
    Public Function SP_UpdateServicioContrato(ByVal Datos As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("SP_UpdateServicioContrato")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametrosArreglo(Cmd, Datos)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConResultado(Cmd, "@Movimiento", "@Folio", "@iError", "@msg")
    End Function

    Public Function SP_ReporteCFDI_33_B(ByVal Movimiento As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("SP_ReporteCFDI_33_B")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        Return Cmd.ExecuteReader()
    End Function

    Public Function SP_ReporteCFDI_33_C(ByVal Movimiento As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("SP_ReporteCFDI_33_C")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        Return Cmd.ExecuteReader()
    End Function

    Public Function SP_ReporteVentas(ByVal Movimiento As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("SP_ReporteVentas")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        Return Cmd.ExecuteReader()
    End Function

    Public Function SP_ReporteInfoCliente(ByVal Cliente As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("SP_ReporteInfoCliente")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' The detail goes as a table-valued parameter.
    ''' </summary>
    Public Function SP_UpdateInventFisicosDet(ByVal dtDetalle As DataTable) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("SP_UpdateInventFisicosDet")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@dtDetalle", dtDetalle)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConExito(Cmd)
    End Function

    Public Function SP_Validar_Eliminacion_Gasto(ByVal Empresa As Object, ByVal Solicitud As String, ByRef Mensaje As String) As Integer
        Dim Cmd As SqlCommand = NuevoComandoSP("SP_Validar_Eliminacion_Gasto")
        AgregaParametro(Cmd, "@Id_Empresa", Empresa)
        AgregaParametro(Cmd, "@Solicitud", Solicitud)
        AgregaSalida(Cmd, "@iError", SqlDbType.Int)
        AgregaSalida(Cmd, "@msg", SqlDbType.NVarChar)
        EjecutaSP(Cmd)
        Mensaje = ValorSalida(Cmd, "@msg")
        Return CInt(Val(ValorSalida(Cmd, "@iError")))
    End Function

    ''' <summary>
    ''' The documents go as a table-valued parameter, and the Boolean comes from EjecutaConExito.
    ''' </summary>
    Public Function Sp_AplicarTeso(ByVal dtDoctos As DataTable, ByVal Movimiento As String) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("Sp_AplicarTeso")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@dtDoctos", dtDoctos)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConExito(Cmd)
    End Function

    Public Function Sp_AplicarTesoCaptura(ByVal dtDoctos As DataTable, ByVal Movimiento As String) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("Sp_AplicarTesoCaptura")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@dtDoctos", dtDoctos)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConExito(Cmd)
    End Function

    ''' <summary>
    ''' FechaCierre, sent as DateTime, is the only parameter that Sp_AplicarTesoCaptura does not
    ''' also send.
    ''' </summary>
    Public Function Sp_AplicarTesoCaptura_BYPASS(ByVal dtDoctos As DataTable, ByVal Movimiento As String, ByVal FechaCierre As Date) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("Sp_AplicarTesoCaptura_BYPASS")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@dtDoctos", dtDoctos)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@FechaCierre", FechaCierre)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConExito(Cmd)
    End Function

    ''' <summary>
    ''' ValorMin, ValorMax and Tipo are Object and keep the caller's type.
    ''' </summary>
    Public Function TES_SPR_Listar_LibrosBancos(ByVal Id_Cuenta As String, ByVal ValorMin As Object, ByVal ValorMax As Object, ByVal Tipo As Object) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("TES_SPR_Listar_LibrosBancos")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Id_Cuenta", Id_Cuenta)
        AgregaParametro(Cmd, "@ValorMin", ValorMin)
        AgregaParametro(Cmd, "@ValorMax", ValorMax)
        AgregaParametro(Cmd, "@Tipo", Tipo)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' Both tables go as table-valued parameters. Id_Cuenta is Integer here but String in the undo
    ''' below, so it goes as Int in one and as NVarChar in the other.
    ''' </summary>
    Public Function TES_SP_ConciliacionBancaria(ByVal dtLibros As DataTable, ByVal dtBancos As DataTable, ByVal Id_Cuenta As Integer) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("TES_SP_ConciliacionBancaria")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@dtLibros", dtLibros)
        AgregaParametro(Cmd, "@dtBancos", dtBancos)
        AgregaParametro(Cmd, "@Id_Cuenta", Id_Cuenta)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConExito(Cmd)
    End Function

    Public Function TES_SP_DesConciliacionBancaria(ByVal Folio As String, ByVal Id_Cuenta As String) As Boolean
        Dim Cmd As SqlCommand = NuevoComandoSP("TES_SP_DesConciliacionBancaria")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Folio", Folio)
        AgregaParametro(Cmd, "@Id_Cuenta", Id_Cuenta)
        AgregaParametro(Cmd, "@Usuario", Glb_Usuario)
        Return EjecutaConExito(Cmd)
    End Function

    ''' <summary>
    ''' The company is the caller's Empresa. At least 30 elements come back: element 0 is the found
    ''' flag, elements 1 to 29 are the columns, and "" fills any slot past the row's last column.
    ''' </summary>
    Public Function TraeDatosArticuloVta(ByVal Cliente As String, ByVal Articulo As String, ByVal CveSucursal As String, ByVal Sucursal As String, ByVal Empresa As Object, ByVal Movimiento As String, ByVal ListaPrecio As Object, ByVal Moneda As Object) As String()
        Dim Cmd As SqlCommand = NuevoComandoSP("TraeDatosArticuloVta")
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@Articulo", Articulo)
        AgregaParametro(Cmd, "@CveSucursal", CveSucursal)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Id_Empresa", Empresa)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@ListaPrecio", ListaPrecio)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        Return PrimeraFilaComoArreglo(Cmd, 30)
    End Function

    ''' <summary>
    ''' NULL outputs come back as "" from these single-value lookups.
    ''' </summary>
    Public Function TraeRFCBanco(ByVal Id_Banco As Object) As String
        Dim Cmd As SqlCommand = NuevoComandoSP("TraeRFCBanco")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Id_Banco", Id_Banco)
        AgregaSalida(Cmd, "@Rfc", SqlDbType.NVarChar)
        EjecutaSP(Cmd)
        Return ValorSalida(Cmd, "@Rfc")
    End Function

    Public Function TraerCorreo(ByVal Id_Usuario As Object) As String
        Dim Cmd As SqlCommand = NuevoComandoSP("TraerCorreo")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Id_Usuario", Id_Usuario)
        AgregaSalida(Cmd, "@Correo", SqlDbType.NVarChar)
        EjecutaSP(Cmd)
        Return ValorSalida(Cmd, "@Correo")
    End Function

    Public Function TraeCliente(ByVal Cliente As String) As String
        Dim Cmd As SqlCommand = NuevoComandoSP("TraeCliente")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaSalida(Cmd, "@Nombre", SqlDbType.NVarChar)
        EjecutaSP(Cmd)
        Return ValorSalida(Cmd, "@Nombre")
    End Function

    Public Function VTAS_SPR_TraerDatosArticulo(ByVal Cliente As String, ByVal Articulo As String, ByVal Sucursal As String, ByVal Movimiento As String, ByVal ListaPrecio As Object, ByVal Moneda As Object) As DataSet
        ' The schema-qualified name runs the procedure in schema vtas.
        Dim Cmd As SqlCommand = NuevoComandoSP("vtas.SPR_TraerDatosArticulo")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@Articulo", Articulo)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@ListaPrecio", ListaPrecio)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        Return LlenaDataSet(Cmd)
    End Function

    Public Function VTAS_SPR_TraerDatosArticuloInterCia(ByVal Cliente As String, ByVal Articulo As String, ByVal Sucursal As String, ByVal Movimiento As String, ByVal ListaPrecio As Object, ByVal Moneda As Object) As DataSet
        ' Same parameters as the article lookup above, in schema vtas.
        Dim Cmd As SqlCommand = NuevoComandoSP("vtas.SPR_TraerDatosArticuloInterCia")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@Articulo", Articulo)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Movimiento", Movimiento)
        AgregaParametro(Cmd, "@ListaPrecio", ListaPrecio)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        Return LlenaDataSet(Cmd)
    End Function

    Public Function Vtas_SPR_Listar_Flujo_FacturasInterCia(ByVal dtSegmentos As DataTable, ByVal dtCanales As DataTable, ByVal dtSucursales As DataTable, ByVal Cliente As String, ByVal Moneda As String, ByVal FechaIni As String, ByVal FechaFin As String) As SqlDataReader
        ' Three filter tables go as table-valued parameters.
        Dim Cmd As SqlCommand = NuevoComandoSP("vtas.SPR_Listar_Flujo_FacturasInterCia")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@dtSegmentos", dtSegmentos)
        AgregaParametro(Cmd, "@dtCanales", dtCanales)
        AgregaParametro(Cmd, "@dtSucursales", dtSucursales)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        AgregaParametro(Cmd, "@Moneda", Moneda)
        AgregaParametro(Cmd, "@FechaIni", FechaIni)
        AgregaParametro(Cmd, "@FechaFin", FechaFin)
        Return Cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' The caller must close the open reader before the shared connection can run another command.
    ''' </summary>
    Public Function Vtas_SP_TraerClientesxVendedor(ByVal Id_Vendedor As String, ByVal Sucursal As String, ByVal Cliente As String) As SqlDataReader
        Dim Cmd As SqlCommand = NuevoComandoSP("vtas.SP_TraerClientesxVendedor")
        AgregaParametro(Cmd, "@Id_Empresa", Glb_Id_Empresa)
        AgregaParametro(Cmd, "@Id_Vendedor", Id_Vendedor)
        AgregaParametro(Cmd, "@Sucursal", Sucursal)
        AgregaParametro(Cmd, "@Cliente", Cliente)
        Return Cmd.ExecuteReader()
    End Function
#End Region

End Module
