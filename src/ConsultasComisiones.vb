' Loads commission data from SQL Server into DataGridViews, sends edited tables back through
' stored procedures, and exports a grid to Excel. The save functions pass a whole DataTable as one
' structured parameter plus integer options, then read the @iError and @msg output parameters.
' They return 0 on success and 1 on failure after showing a message box. The load methods either
' copy chosen result columns into a grid's predefined columns or bind a stored-procedure result as
' the grid's DataSource, then set display formats by column position. Every database call uses the
' shared Glb_cnnServer connection, and errors are shown with MsgBox instead of being raised to the
' caller.
Imports System.Data.SqlClient
Imports System.Threading.Thread
Imports Microsoft.Office.Interop

Public Class ConsultasComisiones
    Function Agregar_Actualizar_ObjtXVendedor(ByVal sDT As DataTable, sEjercicio As Integer, sPeriodo As Integer) As Integer

        Dim sqlInsert As SqlCommand = Nothing

        On Error GoTo MiError

        Glb_cnnServer.Dispose()

        sqlInsert = New SqlCommand("com.CLI_SP_InsertaObjxVendedor", Glb_cnnServer)
        sqlInsert.CommandType = CommandType.StoredProcedure

        ' SqlDbType.Structured ships the whole DataTable in one call instead of one insert per
        ' row.
        sqlInsert.Parameters.Add("@sDT", SqlDbType.Structured)
        sqlInsert.Parameters("@sDT").Value = sDT
        sqlInsert.Parameters("@sDT").Direction = ParameterDirection.Input

        sqlInsert.Parameters.Add("@sEjercicio", SqlDbType.Int)
        sqlInsert.Parameters("@sEjercicio").Value = sEjercicio
        sqlInsert.Parameters("@sEjercicio").Direction = ParameterDirection.Input

        sqlInsert.Parameters.Add("@sPeriodo", SqlDbType.Int)
        sqlInsert.Parameters("@sPeriodo").Value = sPeriodo
        sqlInsert.Parameters("@sPeriodo").Direction = ParameterDirection.Input

        sqlInsert.Parameters.Add("@iError", SqlDbType.Int)
        sqlInsert.Parameters("@iError").Direction = ParameterDirection.Output

        ' A variable-length output parameter needs an explicit size, so the procedure's message is
        ' capped at 250 characters.
        sqlInsert.Parameters.Add("@msg", SqlDbType.NVarChar, 250)
        sqlInsert.Parameters("@msg").Direction = ParameterDirection.Output

        sqlInsert.ExecuteNonQuery()

        ' Only the value 1 counts as failure here; any other value, including 0, falls through to
        ' the success branch.
        If sqlInsert.Parameters("@iError").Value = 1 Then
            MsgBox(sqlInsert.Parameters("@msg").Value, vbCritical, Application.ProductName)
            Agregar_Actualizar_ObjtXVendedor = 1
            Exit Function
        Else
            ' False converts to the Integer 0, so callers see 0 for success and 1 for any failure.
            Agregar_Actualizar_ObjtXVendedor = False
            Exit Function
        End If

' Reached only through On Error. The Exit Function statements above keep both the success path and
' the reported-failure path out of it.
MiError:
        Agregar_Actualizar_ObjtXVendedor = 1
        MsgBox("Error Agregar_Actualizar_ObjtXVendedor . " & Err.Description, vbCritical, Application.ProductName)
    End Function
    ''' <summary>
    ''' Replaces the grid's rows with the objectives for one year and period. The grid must already
    ''' define at least seven columns in the order Rows.Add fills them.
    ''' </summary>
    Public Sub CargarObjetivos(ByVal sGrid As DataGridView, sEjercicio As String, sPerdiodo As Integer)
        Dim SqlString As String = ""

        SqlString = " SELECT OV.Empresa, R.Region, OV.Id_Vendedor, OV.Vendedor, OV.Ejercicio, OV.Periodo, OV.Litros, OV.UsuarioAlta, OV.FechaAlta, OV.Real, OV.[%Alcance] "
        ' Region ids are left-padded to two characters before matching, so Id_Region 5 becomes 05
        ' and 12 stays 12. Objectives with no matching region still appear, with an empty Region.
        SqlString = SqlString + " FROM com.ObjetivosXVendedor AS OV LEFT JOIN Gob_Regiones AS R ON (RIGHT('0' + CONVERT(VARCHAR, OV.Id_Region), 2) = R.Id_Region) "
        SqlString = SqlString + " WHERE OV.Ejercicio = @Ejercicio AND OV.Periodo = @Periodo "

        On Error GoTo MyError

        Dim cmd As New SqlClient.SqlCommand(SqlString, Glb_cnnServer)
        ' If() turns a Nothing year into an empty string so the parameter still carries a value.
        ' The period is sent as text.
        cmd.Parameters.AddWithValue("@Ejercicio", If(sEjercicio, ""))
        cmd.Parameters.AddWithValue("@Periodo", sPerdiodo.ToString)
        Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmd)
        Dim Ds As New DataSet
        da.Fill(Ds)
        ' The grid is cleared only after Fill succeeds, so a failed query leaves the previous rows
        ' on screen.
        sGrid.Rows.Clear()

        For Each row As System.Data.DataRow In Ds.Tables(0).Rows
            ' Picks result columns by position: 0 Empresa, 1 Region, 2 Id_Vendedor, 3 Vendedor, 6
            ' Litros, 9 Real, 10 %Alcance. Ejercicio, Periodo, UsuarioAlta and FechaAlta are
            ' selected but not shown.
            sGrid.Rows.Add(row(0), row(1), row(2), row(3), row(6), row(9), row(10))
        Next

        ' Grid positions follow the Rows.Add order above, so 4 is Litros, 5 is Real and 6 is
        ' %Alcance.
        Dim colAlcance As DataGridViewColumn = sGrid.Columns.Item(6)
        Dim colLitros As DataGridViewColumn = sGrid.Columns.Item(4)
        Dim colReal As DataGridViewColumn = sGrid.Columns.Item(5)

        ' The quoted '%' is a literal, so 85.5 shows as % 85.50 without the multiply-by-100 an
        ' unquoted % would apply. The litre formats show 1234.5 as 1,234.50 L, with the current
        ' culture's separators.
        colAlcance.DefaultCellStyle.Format = "'%' 0.00"
        colLitros.DefaultCellStyle.Format = "#,##0.00 L"
        colReal.DefaultCellStyle.Format = "#,##0.00 L"
        cmd = Nothing

        Exit Sub
MyError:
        MsgBox(Err.Description, vbOKOnly, "Error ( CargarObjetivos )")
    End Sub

    ''' <summary>
    ''' Copies the whole grid, headers included, through the Windows clipboard into a new Excel
    ''' workbook, then shades and formats the sheet. Whatever the user had on the clipboard is
    ''' replaced by the grid data.
    ''' </summary>
    Public Sub Exporta_a_Excel_Factor(Grid As DataGridView)

        Dim exApp As New Microsoft.Office.Interop.Excel.Application
        Try
            Dim exLibro As Microsoft.Office.Interop.Excel.Workbook
            Dim exHoja As Microsoft.Office.Interop.Excel.Worksheet

            exLibro = exApp.Workbooks.Add
            exHoja = exLibro.Worksheets(1)

            ' SelectAll together with EnableAlwaysIncludeHeaderText makes GetClipboardContent
            ' return every cell with the header line first. The paste at A1 therefore puts headers
            ' on sheet row 1 and grid row n on sheet row n + 1.
            Grid.SelectAll()

            Grid.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
            Clipboard.SetDataObject(Grid.GetClipboardContent)

            ' Excel becomes visible before the paste. From here on the error handler leaves the
            ' instance open for the user.
            exApp.Visible = True
            exLibro.Worksheets(1).range("A1").Select()
            exLibro.Worksheets(1).Paste()

            ' Runs only when the grid has 21 or more columns, so sheet column 21 (U) holds the
            ' 21st grid column. The loop covers sheet rows 1 to Grid.Rows.Count, header row
            ' included. For example, a 0 in U7 shades the whole of row 7 light salmon.
            If Grid.ColumnCount - 1 >= 20 Then
                Dim Fila As Integer = Grid.Rows.Count

                For i As Integer = 1 To Fila Step 1
                    If Convert.ToString(exHoja.Cells(i, 21).Value) = "0" Then
                        ' ColorTranslator.ToOle gives the BGR-ordered integer that Excel's
                        ' Interior.Color expects, the same form RGB() returns.
                        exHoja.Rows(i).Interior.Color = ColorTranslator.ToOle(Color.LightSalmon)
                    End If
                Next
            End If

            ' Row 1 is the pasted header row; it gets bold text and a grey fill.
            exHoja.Rows(1).Font.Bold = 1
            exHoja.Rows(1).Interior.Color = RGB(192, 192, 192)
            exHoja.Rows(1).HorizontalAlignment = 3
            exHoja.Rows.WrapText = False

            ' Autofits only the first 32 columns (A through AF); columns past AF keep their
            ' default width.
            exHoja.Columns("A:AF").Autofit

            ' Only the .NET references are dropped here; Excel stays open with the workbook for
            ' the user.
            exApp.Application.Visible = True
            exHoja = Nothing
            exLibro = Nothing
            exApp = Nothing
        Catch ex As Exception
            ' Excel is quit and its COM object released only if the failure happened before the
            ' window was shown. A visible instance is left for the user to close.
            If exApp IsNot Nothing AndAlso Not exApp.Visible Then
                exApp.DisplayAlerts = False
                exApp.Quit()
                System.Runtime.InteropServices.Marshal.ReleaseComObject(exApp)
                exApp = Nothing
            End If
            MsgBox(ex.Message, vbCritical, "Error al exportar a Excel")
        End Try
    End Sub

    ''' <summary>
    ''' Same call-and-check pattern as Agregar_Actualizar_ObjtXVendedor, against
    ''' com.CLI_SP_InsertaFactores, with sOpcion passed through unchanged. Returns 0 on success and
    ''' 1 on a reported or raised error.
    ''' </summary>
    Function Agregar_Factores(ByVal sDT As DataTable, sOpcion As Integer) As Integer
        Dim sqlInsert As SqlCommand = Nothing

        On Error GoTo MiError

        Glb_cnnServer.Dispose()

        sqlInsert = New SqlCommand("com.CLI_SP_InsertaFactores", Glb_cnnServer)
        sqlInsert.CommandType = CommandType.StoredProcedure

        sqlInsert.Parameters.Add("@sDT", SqlDbType.Structured)
        sqlInsert.Parameters("@sDT").Value = sDT
        sqlInsert.Parameters("@sDT").Direction = ParameterDirection.Input

        sqlInsert.Parameters.Add("@sOpcion", SqlDbType.Int)
        sqlInsert.Parameters("@sOpcion").Value = sOpcion
        sqlInsert.Parameters("@sOpcion").Direction = ParameterDirection.Input

        sqlInsert.Parameters.Add("@iError", SqlDbType.Int)
        sqlInsert.Parameters("@iError").Direction = ParameterDirection.Output

        sqlInsert.Parameters.Add("@msg", SqlDbType.NVarChar, 250)
        sqlInsert.Parameters("@msg").Direction = ParameterDirection.Output

        sqlInsert.ExecuteNonQuery()

        If sqlInsert.Parameters("@iError").Value = 1 Then
            MsgBox(sqlInsert.Parameters("@msg").Value, vbCritical, Application.ProductName)
            Agregar_Factores = 1
            Exit Function
        Else
            Agregar_Factores = False
            Exit Function
        End If

MiError:
        Agregar_Factores = 1
        MsgBox("Error Agregar_Factores . " & Err.Description, vbCritical, Application.ProductName)
    End Function

    ''' <summary>
    ''' sOpcion is the name of the table to read and is concatenated directly into the query text.
    ''' The same string also decides how many columns are copied into the grid.
    ''' </summary>
    Public Sub CargarFactores(ByVal sGrid As DataGridView, sOpcion As String)
        Dim SqlString As String = ""

        SqlString = " SELECT * FROM " & sOpcion

        On Error GoTo MyError

        Dim cmd As New SqlClient.SqlCommand(SqlString, Glb_cnnServer)
        Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmd)
        Dim dS As New DataSet
        da.Fill(dS)
        sGrid.Rows.Clear()

        ' com.EscVolVendido fills two grid columns. Any other table fills three, so the target
        ' grid must define at least that many columns, and the source table must have them too.
        If sOpcion = "com.EscVolVendido" Then
            For Each row As System.Data.DataRow In dS.Tables(0).Rows
                sGrid.Rows.Add(row(0), row(1))
            Next
        Else
            For Each row As System.Data.DataRow In dS.Tables(0).Rows
                sGrid.Rows.Add(row(0), row(1), row(2))
            Next
        End If

        ' Releasing the command reference does not close the shared connection, which other
        ' methods keep using.
        cmd = Nothing

        Exit Sub
MyError:
        MsgBox(Err.Description, vbOKOnly, "Error ( CargarFactores )")
    End Sub

    ''' <summary>
    ''' Same pattern again for com.CLI_SP_InsertaExclusiones. sOpcion is sent as an integer and its
    ''' meaning is left to the procedure.
    ''' </summary>
    Function Agregar_Exlusiones(ByVal sDT As DataTable, sOpcion As Integer) As Integer
        Dim sqlInsert As SqlCommand = Nothing

        On Error GoTo MiError

        Glb_cnnServer.Dispose()

        sqlInsert = New SqlCommand("com.CLI_SP_InsertaExclusiones", Glb_cnnServer)
        sqlInsert.CommandType = CommandType.StoredProcedure

        sqlInsert.Parameters.Add("@sDT", SqlDbType.Structured)
        sqlInsert.Parameters("@sDT").Value = sDT
        sqlInsert.Parameters("@sDT").Direction = ParameterDirection.Input

        sqlInsert.Parameters.Add("@sOpcion", SqlDbType.Int)
        sqlInsert.Parameters("@sOpcion").Value = sOpcion
        sqlInsert.Parameters("@sOpcion").Direction = ParameterDirection.Input

        sqlInsert.Parameters.Add("@iError", SqlDbType.Int)
        sqlInsert.Parameters("@iError").Direction = ParameterDirection.Output

        sqlInsert.Parameters.Add("@msg", SqlDbType.NVarChar, 250)
        sqlInsert.Parameters("@msg").Direction = ParameterDirection.Output

        sqlInsert.ExecuteNonQuery()

        If sqlInsert.Parameters("@iError").Value = 1 Then
            MsgBox(sqlInsert.Parameters("@msg").Value, vbCritical, Application.ProductName)
            Agregar_Exlusiones = 1
            Exit Function
        Else
            Agregar_Exlusiones = False
            Exit Function
        End If

MiError:
        Agregar_Exlusiones = 1
        MsgBox("Error Agregar_Exlusiones . " & Err.Description, vbCritical, Application.ProductName)
    End Function

    ''' <summary>
    ''' Maps sOpcion 1, 2 and 3 to com.Exc_Clientes, com.Exc_Articulos and com.Exc_Vendedores. Any
    ''' other value leaves SqlString empty, so Fill raises an error that lands in MyError, because
    ''' the handler is active before the command runs.
    ''' </summary>
    Public Sub CargarExcl(ByVal sGrid As DataGridView, sOpcion As Integer)
        Dim SqlString As String = ""

        Select Case sOpcion
            Case 1
                SqlString = " SELECT * FROM com.Exc_Clientes "
            Case 2
                SqlString = " SELECT * FROM com.Exc_Articulos"
            Case 3
                SqlString = " SELECT * FROM com.Exc_Vendedores"
        End Select

        On Error GoTo MyError

        Dim cmd As New SqlClient.SqlCommand(SqlString, Glb_cnnServer)
        Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmd)
        Dim Ds As New DataSet
        da.Fill(Ds)
        sGrid.Rows.Clear()

        For Each row As System.Data.DataRow In Ds.Tables(0).Rows
            ' Only the first two columns of each exclusion table reach the grid.
            sGrid.Rows.Add(row(0), row(1))
        Next

        cmd = Nothing

        Exit Sub
MyError:
        MsgBox(Err.Description, vbOKOnly, "Error ( CargarExcl )")
    End Sub


    ''' <summary>
    ''' Runs com.CLI_SP_GeneraComisionDetalle for one period, year, region and seller, then binds
    ''' the result as the grid's DataSource. Grid columns are generated from the result set instead
    ''' of predefined.
    ''' </summary>
    Public Sub CLI_SP_GeneraComisionDetalle(dgv_Detalle As DataGridView, sPeriodo As Integer, sEjercicio As Integer, sRegion As Integer, sIdVendedor As String)
        Dim sqlConsulta As SqlCommand = Nothing

        On Error GoTo MiError

        ' DataSource is cleared first because Rows.Clear is not allowed while a grid is
        ' data-bound; swapping these two lines would fail on the second call.
        dgv_Detalle.DataSource = Nothing
        dgv_Detalle.Rows.Clear()
        Glb_cnnServer.Dispose()
        sqlConsulta = New SqlCommand("com.CLI_SP_GeneraComisionDetalle", Glb_cnnServer)
        sqlConsulta.CommandType = CommandType.StoredProcedure

        sqlConsulta.Parameters.Add("@Periodo", SqlDbType.Int)
        sqlConsulta.Parameters("@Periodo").Value = sPeriodo
        sqlConsulta.Parameters("@Periodo").Direction = ParameterDirection.Input

        sqlConsulta.Parameters.Add("@Ejercicio", SqlDbType.Int)
        sqlConsulta.Parameters("@Ejercicio").Value = sEjercicio
        sqlConsulta.Parameters("@Ejercicio").Direction = ParameterDirection.Input

        sqlConsulta.Parameters.Add("@sRegion", SqlDbType.Int)
        sqlConsulta.Parameters("@sRegion").Value = sRegion
        sqlConsulta.Parameters("@sRegion").Direction = ParameterDirection.Input

        sqlConsulta.Parameters.Add("@sIdVendedor", SqlDbType.NVarChar, 12)
        sqlConsulta.Parameters("@sIdVendedor").Value = sIdVendedor
        sqlConsulta.Parameters("@sIdVendedor").Direction = ParameterDirection.Input

        sqlConsulta.Parameters.Add("@iError", SqlDbType.Int)
        sqlConsulta.Parameters("@iError").Direction = ParameterDirection.Output

        sqlConsulta.Parameters.Add("@msg", SqlDbType.NVarChar, 250)
        sqlConsulta.Parameters("@msg").Direction = ParameterDirection.Output

        Dim reader As SqlDataReader = sqlConsulta.ExecuteReader

        Dim dat As New DataTable
        dat.Load(reader)
        ' Output parameters are filled only once the reader is closed, so @iError and @msg must be
        ' read after this line.
        reader.Close()

        ' A DBNull or 0 @iError counts as success. Any other value shows @msg, sets
        ' Glb_iExisteCliente to 0 and exits with the grid left empty, since its DataSource was
        ' cleared above.
        If Not IsDBNull(sqlConsulta.Parameters("@iError").Value) AndAlso sqlConsulta.Parameters("@iError").Value <> 0 Then
            MsgBox(sqlConsulta.Parameters("@msg").Value, MsgBoxStyle.Exclamation, "Atencion")
            Glb_iExisteCliente = 0
            Exit Sub
        Else
            dgv_Detalle.DataSource = dat

            ' Indices follow the procedure's result-column order; if that order changes, the wrong
            ' columns get these formats. Indices 22 and 27 keep default formatting.
            Dim ALitrosCte As DataGridViewColumn = dgv_Detalle.Columns.Item(14)
            Dim ALitrosRTur As DataGridViewColumn = dgv_Detalle.Columns.Item(15)
            Dim ALotComisio As DataGridViewColumn = dgv_Detalle.Columns.Item(16)
            Dim ATotalFacturad As DataGridViewColumn = dgv_Detalle.Columns.Item(17)
            Dim ADescuentoPPag As DataGridViewColumn = dgv_Detalle.Columns.Item(18)
            Dim AFacturadNeto As DataGridViewColumn = dgv_Detalle.Columns.Item(19)
            Dim ADescuentosAdi As DataGridViewColumn = dgv_Detalle.Columns.Item(20)
            Dim ATotalComision As DataGridViewColumn = dgv_Detalle.Columns.Item(21)
            Dim ALitrosCteCredito As DataGridViewColumn = dgv_Detalle.Columns.Item(23)
            Dim ALitrosRutinas As DataGridViewColumn = dgv_Detalle.Columns.Item(24)
            Dim ATotalLitros As DataGridViewColumn = dgv_Detalle.Columns.Item(25)
            Dim AComisionCliente As DataGridViewColumn = dgv_Detalle.Columns.Item(26)
            Dim ARebateObjetivos As DataGridViewColumn = dgv_Detalle.Columns.Item(28)
            Dim AEstimulos As DataGridViewColumn = dgv_Detalle.Columns.Item(29)
            Dim AEstimuloTotal As DataGridViewColumn = dgv_Detalle.Columns.Item(30)

            ALitrosCte.DefaultCellStyle.Format = "#,##0.00"
            ALitrosRTur.DefaultCellStyle.Format = "#,##0.00"
            ALotComisio.DefaultCellStyle.Format = "#,##0.00 L"
            ' The currency format shows 1500 as $ 1,500.00.
            ATotalFacturad.DefaultCellStyle.Format = "$ #,##0.00"
            ADescuentoPPag.DefaultCellStyle.Format = "$ #,##0.00"
            AFacturadNeto.DefaultCellStyle.Format = "#,##0.00"
            ADescuentosAdi.DefaultCellStyle.Format = "#,##0.00"
            ' As in CargarObjetivos, the quoted '%' is literal, so 12.5 shows as % 12.50.
            ATotalComision.DefaultCellStyle.Format = "'%' 0.00"
            ALitrosCteCredito.DefaultCellStyle.Format = "#,##0.00"
            ALitrosRutinas.DefaultCellStyle.Format = "#,##0.00"
            ATotalLitros.DefaultCellStyle.Format = "#,##0.00"
            AComisionCliente.DefaultCellStyle.Format = "#,##0.00"
            ARebateObjetivos.DefaultCellStyle.Format = "#,##0.00"
            AEstimulos.DefaultCellStyle.Format = "'%' 0.00"
            AEstimuloTotal.DefaultCellStyle.Format = "$ #,##0.00"
        End If
        sqlConsulta = Nothing

        Exit Sub

MiError:
        sqlConsulta = Nothing
        MsgBox("Error en al consulta (CLI_SP_GeneraComisionDetalle) . " & Err.Description, vbCritical, Application.ProductName)
    End Sub


    Public Sub CLI_SP_GeneraComisionDetalleCliente(dgv_Detalle As DataGridView, sPeriodo As Integer, sEjercicio As Integer, sRegion As Integer, sIdVendedor As String)
        Dim sqlConsulta As SqlCommand = Nothing

        On Error GoTo MiError

        dgv_Detalle.DataSource = Nothing
        dgv_Detalle.Rows.Clear()
        Glb_cnnServer.Dispose()
        sqlConsulta = New SqlCommand("com.CLI_SP_GeneraComisionDetalleCliente", Glb_cnnServer)
        sqlConsulta.CommandType = CommandType.StoredProcedure

        sqlConsulta.Parameters.Add("@Periodo", SqlDbType.Int)
        sqlConsulta.Parameters("@Periodo").Value = sPeriodo
        sqlConsulta.Parameters("@Periodo").Direction = ParameterDirection.Input

        sqlConsulta.Parameters.Add("@Ejercicio", SqlDbType.Int)
        sqlConsulta.Parameters("@Ejercicio").Value = sEjercicio
        sqlConsulta.Parameters("@Ejercicio").Direction = ParameterDirection.Input

        sqlConsulta.Parameters.Add("@sRegion", SqlDbType.Int)
        sqlConsulta.Parameters("@sRegion").Value = sRegion
        sqlConsulta.Parameters("@sRegion").Direction = ParameterDirection.Input

        sqlConsulta.Parameters.Add("@sIdVendedor", SqlDbType.NVarChar, 12)
        sqlConsulta.Parameters("@sIdVendedor").Value = sIdVendedor
        sqlConsulta.Parameters("@sIdVendedor").Direction = ParameterDirection.Input

        sqlConsulta.Parameters.Add("@iError", SqlDbType.Int)
        sqlConsulta.Parameters("@iError").Direction = ParameterDirection.Output

        sqlConsulta.Parameters.Add("@msg", SqlDbType.NVarChar, 250)
        sqlConsulta.Parameters("@msg").Direction = ParameterDirection.Output

        Dim reader As SqlDataReader = sqlConsulta.ExecuteReader

        Dim dat As New DataTable
        dat.Load(reader)
        reader.Close()

        If Not IsDBNull(sqlConsulta.Parameters("@iError").Value) AndAlso sqlConsulta.Parameters("@iError").Value <> 0 Then
            MsgBox(sqlConsulta.Parameters("@msg").Value, MsgBoxStyle.Exclamation, "Atencion")
            Glb_iExisteCliente = 0
            Exit Sub
        Else
            dgv_Detalle.DataSource = dat

            ' Only result column 6 gets a format here, the currency form shown in the detail
            ' method.
            Dim ATotalFacturad As DataGridViewColumn = dgv_Detalle.Columns.Item(6)
            ATotalFacturad.DefaultCellStyle.Format = "$ #,##0.00"
        End If
        sqlConsulta = Nothing

        Exit Sub

MiError:
        sqlConsulta = Nothing
        MsgBox("Error en al consulta (CLI_SP_GeneraComisionDetalle) . " & Err.Description, vbCritical, Application.ProductName)
    End Sub

    Public Sub CLI_SP_GeneraComisionResumen(dgv_Detalle As DataGridView, sPeriodo As Integer, sEjercicio As Integer, sRegion As Integer, sIdVendedor As String)
        Dim sqlConsulta As SqlCommand = Nothing

        On Error GoTo MiError

        dgv_Detalle.DataSource = Nothing
        dgv_Detalle.Rows.Clear()
        Glb_cnnServer.Dispose()
        sqlConsulta = New SqlCommand("com.CLI_SP_GeneraComisionResumen", Glb_cnnServer)
        sqlConsulta.CommandType = CommandType.StoredProcedure

        sqlConsulta.Parameters.Add("@Periodo", SqlDbType.Int)
        sqlConsulta.Parameters("@Periodo").Value = sPeriodo
        sqlConsulta.Parameters("@Periodo").Direction = ParameterDirection.Input

        sqlConsulta.Parameters.Add("@Ejercicio", SqlDbType.Int)
        sqlConsulta.Parameters("@Ejercicio").Value = sEjercicio
        sqlConsulta.Parameters("@Ejercicio").Direction = ParameterDirection.Input

        sqlConsulta.Parameters.Add("@sRegion", SqlDbType.Int)
        sqlConsulta.Parameters("@sRegion").Value = sRegion
        sqlConsulta.Parameters("@sRegion").Direction = ParameterDirection.Input

        sqlConsulta.Parameters.Add("@sIdVendedor", SqlDbType.NVarChar, 12)
        sqlConsulta.Parameters("@sIdVendedor").Value = sIdVendedor
        sqlConsulta.Parameters("@sIdVendedor").Direction = ParameterDirection.Input

        sqlConsulta.Parameters.Add("@iError", SqlDbType.Int)
        sqlConsulta.Parameters("@iError").Direction = ParameterDirection.Output

        sqlConsulta.Parameters.Add("@msg", SqlDbType.NVarChar, 250)
        sqlConsulta.Parameters("@msg").Direction = ParameterDirection.Output

        Dim reader As SqlDataReader = sqlConsulta.ExecuteReader

        Dim dat As New DataTable
        dat.Load(reader)
        reader.Close()

        If Not IsDBNull(sqlConsulta.Parameters("@iError").Value) AndAlso sqlConsulta.Parameters("@iError").Value <> 0 Then
            MsgBox(sqlConsulta.Parameters("@msg").Value, MsgBoxStyle.Exclamation, "Atencion")
            Glb_iExisteCliente = 0
            Exit Sub
        Else
            dgv_Detalle.DataSource = dat

            ' Only result column 3 gets a currency format, so the summary's layout must keep that
            ' column in fourth place.
            Dim ATotalFacturad As DataGridViewColumn = dgv_Detalle.Columns.Item(3)
            ATotalFacturad.DefaultCellStyle.Format = "$ #,##0.00"
        End If
        sqlConsulta = Nothing

        Exit Sub

MiError:
        sqlConsulta = Nothing
        MsgBox("Error en al consulta (CLI_SP_GeneraComisionDetalle) . " & Err.Description, vbCritical, Application.ProductName)
    End Sub
End Class
