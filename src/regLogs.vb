Public Class regLogs
    ''' <summary>
    ''' infoLogs needs at least five elements; a shorter array throws when the row is added, and
    ''' only the message box reports it.
    ''' </summary>
    Public Sub AgregarLog(infoLogs As String())
        Try
            Dim dtLogs As DataTable
            Dim params As Dictionary(Of String, Object)

            dtLogs = New DataTable

            ' Columns.Add with just a name creates String columns, so the five values travel as
            ' text in the table-valued parameter's single row.
            dtLogs.Columns.Add("Campo1")
            dtLogs.Columns.Add("Campo2")
            dtLogs.Columns.Add("Campo3")
            dtLogs.Columns.Add("Campo4")
            dtLogs.Columns.Add("Campo5")

            dtLogs.Rows.Add(infoLogs(0), infoLogs(1), infoLogs(2), infoLogs(3), infoLogs(4))

            params = New Dictionary(Of String, Object) From {
                {"nameProcedure", "logs.ABCLogs"},
                {"@Operacion", 1},
                {"@dtTdatos", dtLogs}
            }

            ' @Operacion 1 maps to Int and dtLogs maps to Structured in GetSqlDbType. The
            ' DataTable returned by the call is not used.
            OperacionLogSP(params)

        Catch ex As Exception
            MsgBox("Error en el registro del Log: " & ex.Message)
        End Try
    End Sub

    Public Function ConsultarValidacion(Encabezado As String) As Boolean
        Try
            Dim params As Dictionary(Of String, Object)
            Dim Resultado As Dictionary(Of String, Object)

            params = New Dictionary(Of String, Object) From {
                {"nameProcedure", "sp_validaciones"},
                {"@Encabezado", Encabezado},
                {"@iError", 0}
            }

            ' @iError starts as the Integer 0, so it is sent as an Int output parameter, and its
            ' returned value is written back into the dictionary.
            Resultado = OperacionSPBool(params)

            ' Only an output of exactly 1 yields True; 0 or any other number yields False. If the
            ' helper returned Nothing after its own message, indexing it throws, the Catch shows a
            ' second message, and the function then returns False, the Boolean default.
            If CInt(Resultado("@iError")) = 1 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            MsgBox("Error en la consulta: " & ex.Message)
        End Try
    End Function
    Public Function OperacionSPBool(params As Dictionary(Of String, Object)) As Dictionary(Of String, Object)
        On Error GoTo Err_Renamed
        Glb_cnnServer.Dispose()
        AbrirConexion() 'the shared connection, disposed above, is opened anew for the procedure
        Dim cmd As SqlClient.SqlCommand = Nothing
        cmd = New SqlClient.SqlCommand(params("nameProcedure").ToString, Glb_cnnServer)
        cmd.CommandType = CommandType.StoredProcedure
        ' A timeout of 0 lets the command wait without limit.
        cmd.CommandTimeout = 0

        ' Skipping a single key relies on nameProcedure being enumerated first, as the callers
        ' place it first in their initializers.
        Dim keysExceptFirst As String() = params.Keys.Skip(1).ToArray()

        For Each param As String In keysExceptFirst
            ' Entries whose value is Nothing are left out, so that parameter is not sent at all.
            If params.ContainsKey(param) AndAlso params(param) IsNot Nothing Then
                Dim sqlParam As SqlClient.SqlParameter = New SqlClient.SqlParameter(param, GetSqlDbType(params(param)))
                ' Direction is decided by name alone: every other key is sent as input only.
                sqlParam.Direction = If(param = "@iError" Or param = "@msg", ParameterDirection.Output, ParameterDirection.Input)
                sqlParam.Value = params(param)
                cmd.Parameters.Add(sqlParam)
            End If
        Next

        cmd.ExecuteNonQuery()

        ' Capturar los valores de los parámetros de salida
        For Each param As String In keysExceptFirst
            ' Output values exist only after ExecuteNonQuery completes. They are written into the
            ' caller's own dictionary, which is also the object returned.
            If cmd.Parameters.Contains(param) AndAlso cmd.Parameters(param).Direction = ParameterDirection.Output Then
                params(param) = cmd.Parameters(param).Value
            End If
        Next

        cmd = Nothing
        ' Returning here keeps the error handler below from running on success.
        Return params
Err_Renamed:
        MsgBox("Error en la consulta (OperacionSPBool). " & Err.Description, vbCritical, Application.ProductName)
        Return Nothing
    End Function
    Public Function OperacionLogSP(params As Dictionary(Of String, Object)) As DataTable
        On Error GoTo Err_Renamed
        Glb_cnnServer.Dispose()
        AbrirConexion() 'the shared connection, disposed above, is opened anew for the procedure
        Dim dtReporte As DataTable
        Dim cmd As SqlClient.SqlCommand = Nothing
        cmd = New SqlClient.SqlCommand(params("nameProcedure").ToString, Glb_cnnServer)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 0

        Dim keysExceptFirst As String() = params.Keys.Skip(1).ToArray()

        For Each param As String In keysExceptFirst
            If params.ContainsKey(param) AndAlso params(param) IsNot Nothing Then
                cmd.Parameters.Add(param, GetSqlDbType(params(param)))
                cmd.Parameters(param).Value = params(param)
                cmd.Parameters(param).Direction = If(param = "@iError" Or param = "@msg", ParameterDirection.Output, ParameterDirection.Input)
            End If
        Next

        ' The reader's result set is loaded into a new DataTable, which becomes the return value.
        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        dtReporte = New DataTable
        dtReporte.Load(dr)
        cmd = Nothing
        Return dtReporte
Err_Renamed:
        ' After the message the function ends without a Return, so callers receive Nothing.
        MsgBox("Error en la consulta (GetConsultaSP). " & Err.Description, vbCritical, Application.ProductName)
    End Function

    ''' <summary>
    ''' Maps a value's runtime type to a parameter type: Integer to Int, String to NVarChar,
    ''' DateTime to DateTime, and DataTable to Structured for table-valued parameters. Any other
    ''' type, such as Decimal or Boolean, falls back to NVarChar.
    ''' </summary>
    Private Function GetSqlDbType(value As Object) As SqlDbType
        If TypeOf value Is Integer Then
            Return SqlDbType.Int
        ElseIf TypeOf value Is String Then
            Return SqlDbType.NVarChar
        ElseIf TypeOf value Is DateTime Then
            Return SqlDbType.DateTime
        ElseIf TypeOf value Is DataTable Then
            Return SqlDbType.Structured
        Else
            Return SqlDbType.NVarChar
        End If
    End Function
End Class
