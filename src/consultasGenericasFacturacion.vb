' Runs a stored procedure named in a dictionary and returns its result set as a DataTable.
' GetConsultaSP reads the procedure name from the "nameProcedure" entry and skips the dictionary's
' first key. It adds each remaining non-null entry as a parameter, typed by GetSqlDbType, and
' executes on the shared Glb_cnnServer connection. On any error it shows a message box and returns
' Nothing.
Imports System.Data.SqlClient
Public Class consultasGenericasFacturacion

    Public Function GetConsultaSP(params As Dictionary(Of String, Object)) As DataTable
        On Error GoTo ErrOut

        Dim _cmd As SqlCommand = Nothing
        _cmd = New SqlCommand(params("nameProcedure").ToString(), Glb_cnnServer)

        _cmd.CommandType = CommandType.StoredProcedure
        ' A timeout of 0 lets the command run with no time limit.
        _cmd.CommandTimeout = 0

        Dim _rd As SqlDataReader

        ' Skips by position, so "nameProcedure" must be the first key added; {nameProcedure,
        ' @id=5, @name="x"} yields @id and @name.
        Dim Keys() As String = params.Keys.Skip(1).ToArray()
        For Each key As String In Keys
            If params.ContainsKey(key) AndAlso params(key) IsNot Nothing Then
                _cmd.Parameters.Add(key, GetSqlDbType(params(key)))
                _cmd.Parameters(key).Value = params(key)
                ' Only "@iError" and "@msg" are sent as output parameters; every other key is
                ' input.
                _cmd.Parameters(key).Direction = If(key = "@iError" Or key = "@msg", ParameterDirection.Output, ParameterDirection.Input)
            End If
        Next

        _rd = _cmd.ExecuteReader()
        Dim _dt As DataTable = New DataTable()
        _dt.Load(_rd)
        _cmd = Nothing
        Return _dt
ErrOut:
        MsgBox("Error en la consulta (GetConsultaSP). " & Err().Description, MsgBoxStyle.Critical, Application.ProductName)
    End Function

    ''' <summary>
    ''' Long, Decimal, Boolean and any other unlisted type fall through to NVarChar, while a
    ''' DataTable is sent as a table-valued parameter.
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
