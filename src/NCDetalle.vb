' Moves the detail lines of a credit note between the database and an in-memory DataTable whose
' layout NCD_NuevaTablaDetalle fixes. Pending invoice lines come from a stored procedure into that
' table. The filled table goes whole to the save procedure, which returns the note's amounts.
' Saved lines are read back from dbo.CLI_EdoCtaDet, counted, or deleted through another procedure.
' Every command is built on Glb_cnnServer(). The functions report errors differently: through a
' ByRef message, a result array, a message box, or by rethrowing.
Imports System.Data.SqlClient

Public Module NCDetalle

    ''' <summary>
    ''' Every detail table in this module starts here, so the column order below is a contract.
    ''' NCD_TraerDetalle copies rows into it by position.
    ''' </summary>
    Public Function NCD_NuevaTablaDetalle() As DataTable
        Dim dt As New DataTable("DetalleNC")
        With dt.Columns
            .Add("renglon", GetType(Integer))
            .Add("articulo", GetType(String))
            .Add("concepto", GetType(String))
            .Add("cantidad", GetType(Decimal))
            .Add("unidadvta", GetType(String))
            .Add("precioventa", GetType(Decimal))
            .Add("importe", GetType(Decimal))
            .Add("descuento", GetType(Decimal))
            .Add("iva", GetType(Decimal))
            .Add("impRetencion", GetType(Decimal))
            .Add("c_ClaveProdServ", GetType(String))
            .Add("c_ClaveUnidad", GetType(String))
            .Add("c_Impuesto", GetType(String))
            .Add("c_TipoFactor", GetType(String))
            .Add("c_Tasa", GetType(Decimal))
            .Add("c_ImpuestoR", GetType(String))
            .Add("c_TipoFactorR", GetType(String))
            .Add("c_TasaR", GetType(Decimal))
            .Add("cve_documento_fact", GetType(String))
        End With
        Return dt
    End Function

    ''' <summary>
    ''' Trae los renglones pendientes de la factura para armar el detalle de la NC.
    ''' </summary>
    Public Function NCD_TraerRenglonesFactura(ByVal sId_Empresa As String, ByVal sCveFactura As String, ByRef sMsg As String) As DataTable
        ' Starts from the empty fixed layout, so callers get the same columns even when the
        ' procedure fails or returns no rows.
        Dim dt As DataTable = NCD_NuevaTablaDetalle()
        sMsg = ""
        Dim cmd As SqlCommand = Nothing
        Try
            cmd = New SqlCommand("CLI_SP_TraerRenglonesFacturaParaNCR", Glb_cnnServer())
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@Id_Empresa", SqlDbType.NVarChar, 12).Value = sId_Empresa.Trim()
            cmd.Parameters.Add("@CVE_DOCUMENTO_FACT", SqlDbType.NVarChar, 25).Value = sCveFactura.Trim()
            cmd.Parameters.Add("@iError", SqlDbType.Decimal).Direction = ParameterDirection.Output
            cmd.Parameters("@iError").Precision = 1
            cmd.Parameters.Add("@msg", SqlDbType.NVarChar, 250).Direction = ParameterDirection.Output

            Dim dtSp As New DataTable()
            Using da As New SqlDataAdapter(cmd)
                ' Output parameters are read only after Fill, once the result set has been
                ' consumed.
                da.Fill(dtSp)
            End Using
            ' A NULL message leaves sMsg empty. Any text the procedure sends is handed to the
            ' caller even when rows were also returned.
            If Not IsDBNull(cmd.Parameters("@msg").Value) Then sMsg = cmd.Parameters("@msg").Value.ToString().Trim()

            ' Each procedure row is copied column by column into the fixed layout, with text
            ' trimmed. ToString turns a NULL text column into an empty string. Convert.ToDecimal
            ' or ToInt32 on a NULL number throws, which jumps to the Catch, and the rows already
            ' copied stay in the returned table.
            For Each row As DataRow In dtSp.Rows
                Dim dr As DataRow = dt.NewRow()
                dr("renglon") = Convert.ToInt32(row("renglon"))
                dr("articulo") = row("articulo").ToString().Trim()
                dr("concepto") = row("concepto").ToString().Trim()
                dr("cantidad") = Convert.ToDecimal(row("cantidad"))
                dr("unidadvta") = row("unidadvta").ToString().Trim()
                dr("precioventa") = Convert.ToDecimal(row("precioventa"))
                dr("importe") = Convert.ToDecimal(row("importe"))
                dr("descuento") = Convert.ToDecimal(row("descuento"))
                dr("iva") = Convert.ToDecimal(row("iva"))
                dr("impRetencion") = Convert.ToDecimal(row("impRetencion"))
                dr("c_ClaveProdServ") = row("c_ClaveProdServ").ToString().Trim()
                dr("c_ClaveUnidad") = row("c_ClaveUnidad").ToString().Trim()
                dr("c_Impuesto") = row("c_Impuesto").ToString().Trim()
                dr("c_TipoFactor") = row("c_TipoFactor").ToString().Trim()
                dr("c_Tasa") = Convert.ToDecimal(row("c_Tasa"))
                dr("c_ImpuestoR") = row("c_ImpuestoR").ToString().Trim()
                dr("c_TipoFactorR") = row("c_TipoFactorR").ToString().Trim()
                dr("c_TasaR") = Convert.ToDecimal(row("c_TasaR"))
                dr("cve_documento_fact") = row("cve_documento_fact").ToString().Trim()
                dt.Rows.Add(dr)
            Next
        Catch ex As Exception
            ' The exception text replaces any procedure message. The table is still returned,
            ' never Nothing.
            sMsg = "Error al traer los renglones de la factura: " & ex.Message
        Finally
            cmd = Nothing
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Llama al SP que guarda el detalle.
    ''' Devuelve array: {iError, msg, Importe, ImpIva, Total}.
    ''' </summary>
    Public Function NCD_GuardaDetalle(ByVal sId_Empresa As String, ByVal sCve_Documento As String, _
                                      ByVal dtDetalle As DataTable, ByVal sUsuario As String) As String()
        ' Defaults are code "1", an empty message and zero amounts. An exception before the
        ' outputs are read therefore reports failure with zero totals.
        Dim result(4) As String
        result(0) = "1" : result(1) = "" : result(2) = "0" : result(3) = "0" : result(4) = "0"
        Dim cmd As SqlCommand = Nothing
        Try
            cmd = New SqlCommand("CLI_SP_GuardaNCR_Detalle", Glb_cnnServer())
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@Id_Empresa", SqlDbType.NVarChar, 12).Value = sId_Empresa.Trim()
            cmd.Parameters.Add("@Cve_Documento", SqlDbType.NVarChar, 25).Value = sCve_Documento.Trim()
            ' The whole DataTable goes as one table-valued parameter of the database type named
            ' below. Its columns are matched by position, so dtDetalle must follow that type's
            ' column order.
            Dim p As SqlParameter = cmd.Parameters.Add("@Detalle", SqlDbType.Structured)
            p.TypeName = "dbo.CLI_EdoCtaDetTemp"
            p.Value = dtDetalle
            cmd.Parameters.Add("@id_usuario", SqlDbType.NVarChar, 15).Value = sUsuario.Trim()
            cmd.Parameters.Add("@Importe", SqlDbType.Money).Direction = ParameterDirection.Output
            cmd.Parameters.Add("@ImpIva", SqlDbType.Money).Direction = ParameterDirection.Output
            cmd.Parameters.Add("@Total", SqlDbType.Money).Direction = ParameterDirection.Output
            Dim pErr As SqlParameter = cmd.Parameters.Add("@iError", SqlDbType.Decimal) : pErr.Precision = 1 : pErr.Direction = ParameterDirection.Output
            cmd.Parameters.Add("@msg", SqlDbType.NVarChar, 250).Direction = ParameterDirection.Output
            cmd.ExecuteNonQuery()

            ' A NULL code or message comes back as an empty string, while a NULL amount keeps its
            ' "0" default.
            result(0) = cmd.Parameters("@iError").Value.ToString().Trim()
            result(1) = cmd.Parameters("@msg").Value.ToString().Trim()
            If Not IsDBNull(cmd.Parameters("@Importe").Value) Then result(2) = cmd.Parameters("@Importe").Value.ToString().Trim()
            If Not IsDBNull(cmd.Parameters("@ImpIva").Value) Then result(3) = cmd.Parameters("@ImpIva").Value.ToString().Trim()
            If Not IsDBNull(cmd.Parameters("@Total").Value) Then result(4) = cmd.Parameters("@Total").Value.ToString().Trim()
        Catch ex As Exception
            ' Failure always ends as code "1" with the exception text. The amount slots keep
            ' whatever they held when the exception was raised.
            result(0) = "1"
            result(1) = "Error al guardar el detalle: " & ex.Message
        Finally
            cmd = Nothing
        End Try
        Return result
    End Function

    ''' <summary>Borra el detalle de la NC.</summary>
    Public Function NCD_BorraDetalle(ByVal sId_Empresa As String, ByVal sCve_Documento As String, ByRef sMsg As String) As Boolean
        Dim cmd As SqlCommand = Nothing
        sMsg = ""
        Try
            cmd = New SqlCommand("CLI_SP_BorraNCR_Detalle", Glb_cnnServer())
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@Id_Empresa", SqlDbType.NVarChar, 12).Value = sId_Empresa.Trim()
            cmd.Parameters.Add("@Cve_Documento", SqlDbType.NVarChar, 25).Value = sCve_Documento.Trim()
            Dim pErr As SqlParameter = cmd.Parameters.Add("@iError", SqlDbType.Decimal) : pErr.Precision = 1 : pErr.Direction = ParameterDirection.Output
            cmd.Parameters.Add("@msg", SqlDbType.NVarChar, 250).Direction = ParameterDirection.Output
            cmd.ExecuteNonQuery()
            sMsg = cmd.Parameters("@msg").Value.ToString().Trim()
            ' Success means the code reads as zero through Val. "0" gives True and "1" gives
            ' False. A NULL code becomes an empty string, which Val also reads as 0.
            Return (Val(cmd.Parameters("@iError").Value.ToString()) = 0)
        Catch ex As Exception
            ' Returns False with the exception text in place of any procedure message.
            sMsg = "Error al borrar el detalle: " & ex.Message
            Return False
        Finally
            cmd = Nothing
        End Try
    End Function

    ''' <summary>Lee el detalle ya capturado de la NC para mostrarlo en el grid.</summary>
    Public Function NCD_TraerDetalle(ByVal sId_Empresa As String, ByVal sCve_Documento As String) As DataTable
        Dim dt As DataTable = NCD_NuevaTablaDetalle()
        Try
            ' The SELECT list follows the NCD_NuevaTablaDetalle column order exactly, because rows
            ' are copied by position below. COALESCE turns a missing invoice key into an empty
            ' string to fit the String column.
            Dim s As String = " SELECT renglon, articulo, concepto, cantidad, unidadvta, precioventa, importe, " & _
                   "descuento, iva, impRetencion, c_ClaveProdServ, c_ClaveUnidad, c_Impuesto, c_TipoFactor, " & _
                   "c_Tasa, c_ImpuestoR, c_TipoFactorR, c_TasaR, COALESCE(cve_documento_fact,'') AS cve_documento_fact " & _
                   "FROM dbo.CLI_EdoCtaDet WHERE Id_Empresa = @emp AND cve_documento = @doc ORDER BY renglon"
            Using cmd As New SqlCommand(s, Glb_cnnServer())
                cmd.Parameters.Add("@emp", SqlDbType.NVarChar, 12).Value = sId_Empresa.Trim()
                cmd.Parameters.Add("@doc", SqlDbType.NVarChar, 25).Value = sCve_Documento.Trim()
                Dim dtTemp As New DataTable()
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(dtTemp)
                End Using
                For Each row As DataRow In dtTemp.Rows
                    ' ItemArray puts each value into the column at the same index. A value that
                    ' will not convert to that column's type raises an error, which is handled
                    ' below.
                    dt.Rows.Add(row.ItemArray)
                Next
            End Using
        Catch ex As Exception
            ' The error is shown in a message box instead of being returned. The table comes back
            ' with whatever rows were added before the failure.
            MsgBox("Error al leer el detalle de la nota de credito: " & ex.Message, MsgBoxStyle.Exclamation, "NCD_TraerDetalle")
        End Try
        Return dt
    End Function

    ''' <summary>Indica si la NC ya tiene detalle capturado.</summary>
    Public Function NCD_TieneDetalle(ByVal sId_Empresa As String, ByVal sCve_Documento As String) As Boolean
        Try
            ' Counts the lines for the company and document; any positive count means detail
            ' exists.
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM dbo.CLI_EdoCtaDet WHERE Id_Empresa=@emp AND cve_documento=@doc", Glb_cnnServer())
                cmd.Parameters.Add("@emp", SqlDbType.NVarChar, 12).Value = sId_Empresa.Trim()
                cmd.Parameters.Add("@doc", SqlDbType.NVarChar, 25).Value = sCve_Documento.Trim()
                ' Any error, including a lost connection, is raised to the caller so it is not
                ' taken for a document with no detail lines.
                Return (Val(cmd.ExecuteScalar().ToString()) > 0)
            End Using
        Catch ex As Exception
            Throw
        End Try
        Return False
    End Function

End Module
