' Lists the company's client authorization requests from CliHistorialAutorizaciones in a grid,
' filtered by the requester, approver, status and optional date range chosen on the form, and
' colours each row by its Autorizado value. RellenaGrid is the single loader: the refresh button,
' ResetTABS and Autorizar all call it, so the grid shows the stored state after each action.
' Autorizar takes the id and movement from the selected row and passes them, with the answer, to
' SP_AutorizaCliHistorialAutorizaciones. RellenaGridPedidosArti fills a second grid with the lines
' of one order under one authorization. ActualizaAutorizacion marks a request as rejected inside a
' transaction.
Imports System.Data.SqlClient
Partial Public Class FrmAutorizacionesCli
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds Grid from scratch on each call and puts the row count in the form title; any error
    ''' is shown in a message box instead of being raised.
    ''' </summary>
    Private Sub RellenaGrid()
        On Error GoTo Err_RellenaGrid
        Dim stSql As String = ""
        Dim CommSelect As SqlCommand
        Dim RsAutorizaciones As SqlDataReader
        Dim Contador As Integer = 0
        ' The SQL text only gains a filter clause when its combo asks for one, but every value is
        ' still sent as a parameter rather than pasted into the text.
        stSql = stSql & " select "
        stSql = stSql & " CA.Id_Autorizacion, "
        stSql = stSql & " CA.Tabla, "
        stSql = stSql & " CA.Movimiento, "
        stSql = stSql & " CA.Comentarios, "
        stSql = stSql & " CA.FechaSolicitud, "
        stSql = stSql & " CA.Solicita, "
        ' Pending requests have no authorization date, so coalesce keeps a DBNull from reaching
        ' Trim in the fill loop, where the conversion to String would fail.
        stSql = stSql & " coalesce(CA.FechaAutorizacion,'' ) AS FECHAAUTO,"
        stSql = stSql & " CA.Autoriza, "
        stSql = stSql & " CA.Autorizado, "
        stSql = stSql & " CA.TipoAutorizacion, "
        stSql = stSql & " CA.EstatusAutorizacion, "
        stSql = stSql & " CA.Id_Usuario, "
        stSql = stSql & " CA.Fum "
        stSql = stSql & " from CliHistorialAutorizaciones CA "
        stSql = stSql & " where CA.Id_Empresa = @Id_Empresa"
        stSql = stSql & " and CA.EstatusAutorizacion <> 'INACTIVA' "
        ' Any build whose product name is not torreVio or eNetVentas sees only requests
        ' addressed to the ALMACEN department.
        If My.Application.Info.ProductName <> "torreVio" And My.Application.Info.ProductName <> "eNetVentas" Then
            stSql = stSql & " AND CA.Autoriza_Depto='ALMACEN' "
        End If
        If Trim(cmbNombreSolicita.Text) <> "TODOS" Then
            stSql = stSql & " AND CA.Id_Solicita = @Id_Solicita"
        End If
        If Trim(CmbResponsables.Text) <> "TODOS" Then
            stSql = stSql & " AND CA.Id_Autoriza = @Id_Autoriza"
        End If
        ' The status combo maps to stored Autorizado values: PENDIENTE to 'PENDIENTE', AUTORIZADO
        ' to 'SI', RECHAZADO to 'NO'; any other text adds no clause and shows all of them.
        If cmbEstatusSolicitud.Text = "PENDIENTE" Then
            stSql = stSql & " AND  CA.Autorizado ='PENDIENTE'"
        ElseIf cmbEstatusSolicitud.Text = "AUTORIZADO" Then
            stSql = stSql & " AND  CA.Autorizado ='SI'"
        ElseIf cmbEstatusSolicitud.Text = "RECHAZADO" Then
            stSql = stSql & " AND  CA.Autorizado ='NO'"
        End If
        If ChkFechas.Checked = True Then
            ' Both bounds are sent as text; the end one carries 23:59:59 so the whole end day is
            ' included.
            stSql = stSql & " And fechaSolicitud  >= @FechaIni"
            stSql = stSql & " And fechaSolicitud  <= @FechaFin"
        End If
        stSql = stSql & " order by CA.Id_Autorizacion "
        CommSelect = New SqlCommand(stSql, Glb_cnnServer())
        ' All five parameters are added even when their clause was left out. Concatenating with ""
        ' forces a String value, so a combo with no selection still supplies a value instead of
        ' Nothing.
        CommSelect.Parameters.AddWithValue("@Id_Empresa", "" & Glb_Id_Empresa)
        CommSelect.Parameters.AddWithValue("@Id_Solicita", "" & cmbNombreSolicita.SelectedValue)
        CommSelect.Parameters.AddWithValue("@Id_Autoriza", "" & CmbResponsables.SelectedValue)
        ' Formatting drops the picker's time part, so the lower bound is midnight at the start of
        ' the chosen day.
        CommSelect.Parameters.AddWithValue("@FechaIni", Format(dpFechaIni.Value, "yyyy/MM/dd"))
        CommSelect.Parameters.AddWithValue("@FechaFin", Format(dpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59")
        ' The wait cursor is set only after the query returns, so it covers filling the grid but
        ' not the query.
        RsAutorizaciones = CommSelect.ExecuteReader()
        Me.Cursor = Cursors.WaitCursor
        ' Rows.Count is never negative, so the grid is cleared on every call.
        If Grid.Rows.Count >= 0 Then
            Grid.Rows.Clear()
        End If
        If RsAutorizaciones.HasRows Then
            While RsAutorizaciones.Read
                ' Twelve values go in, in this order, with only the id kept numeric; index 5 is
                ' the requester name, which the colour block below restyles.
                Grid.Rows.Add(Convert.ToInt32(RsAutorizaciones("Id_Autorizacion")), Trim(RsAutorizaciones("Tabla")), Trim(RsAutorizaciones("Movimiento")), Trim(RsAutorizaciones("Comentarios")), Trim(RsAutorizaciones("FechaSolicitud")), Trim(RsAutorizaciones("Solicita")), Trim(RsAutorizaciones("FECHAAUTO")), Trim(RsAutorizaciones("Autoriza")), Trim(RsAutorizaciones("Autorizado")), Trim(RsAutorizaciones("TipoAutorizacion")), Trim(RsAutorizaciones("Id_Usuario")), Trim(RsAutorizaciones("Fum")))
                ' Mono's new rows share the template's style object; each row gets its own copy, as .NET gives it.
                Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle = New DataGridViewCellStyle(Grid.RowTemplate.DefaultCellStyle)
                ' UCase makes the match case-insensitive: "si" also turns green. NO, empty or any
                ' other value falls into the red branch.
                Select Case UCase(Trim(RsAutorizaciones("Autorizado")))
                    Case "SI"
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = System.Drawing.Color.LightGreen
                        Grid.Rows(Grid.Rows.Count - 1).Cells(5).Style.ForeColor = System.Drawing.Color.DarkBlue
                    Case "PENDIENTE"
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = System.Drawing.Color.LightYellow
                        Grid.Rows(Grid.Rows.Count - 1).Cells(5).Style.ForeColor = System.Drawing.Color.Maroon
                    Case Else
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = System.Drawing.Color.Red
                        Grid.Rows(Grid.Rows.Count - 1).Cells(5).Style.ForeColor = System.Drawing.Color.White
                End Select
                ' Contador counts rows added, so three matches give a title ending in "(3)
                ' Registros Encontrados".
                Contador = Contador + 1
            End While
        End If
        Me.Text = My.Application.Info.ProductName & " (" & Contador & ") Registros Encontrados "
        Me.Cursor = Cursors.Default
        RsAutorizaciones.Close()
        RsAutorizaciones = Nothing
        Exit Sub
Err_RellenaGrid:
        ' The check is needed because the error may come before ExecuteReader has assigned the
        ' reader; the cursor is reset so the form does not stay busy.
        If Not RsAutorizaciones Is Nothing Then RsAutorizaciones.Close()
        RsAutorizaciones = Nothing
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (RellenaGrid)")
    End Sub
    Private Sub CmdRefrescar_Click(sender As System.Object, e As System.EventArgs) Handles CmdRefrescar.Click
        RellenaGrid()
    End Sub
    ''' <summary>
    ''' Errors from the selection dialog are ignored so focus still moves to the refresh button.
    ''' </summary>
    Private Sub cmdBuscaClienteFiltro_Click(sender As System.Object, e As System.EventArgs)
        On Error Resume Next
        frmSelCliente.ShowDialog()
        CmdRefrescar.Focus()
    End Sub
    ''' <summary>
    ''' Swaps which tab page is attached to SSTab based on the selected tab's trimmed, upper-cased
    ''' text. Leaving DETALLE reloads the grid. On GENERAL, approve and reject are enabled only for
    ''' a PENDIENTE status; any other tab text changes nothing.
    ''' </summary>
    Public Sub ResetTABS(ByVal sEstatus As String)
        Select Case SSTab.SelectedTab.Text.Trim.ToUpper
            Case "DETALLE"
                TabDetalle.Parent = Nothing
                TabIndice.Parent = SSTab

                RellenaGrid()
            Case "GENERAL"
                TabDetalle.Parent = SSTab
                TabIndice.Parent = Nothing

                If sEstatus.Trim.ToUpper = "PENDIENTE" Then
                    btnAutoriza.Enabled = True
                    btnRechaza.Enabled = True
                Else
                    btnAutoriza.Enabled = False
                    btnRechaza.Enabled = False
                End If

        End Select
    End Sub
    Private Sub CmdAceptar_Click(sender As System.Object, e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Sets Accion to 0 before disposing the form.
    ''' </summary>
    Private Sub CmdSalir_Click(sender As System.Object, e As System.EventArgs)
        Accion = 0
        Me.Dispose()
    End Sub
    Private Sub txtId_ClienteFiltro_LostFocus(sender As System.Object, e As System.EventArgs)
        On Error Resume Next

    End Sub
    Private Function EstableceSqlReporte() As String
        Dim sSql As String = ""

        Return sSql
    End Function
    Private Sub CboTipoFiltro_SelectedValueChanged(sender As System.Object, e As System.EventArgs)
        If iChange = 0 Then
        End If
    End Sub
    Private Sub CboMarcaFiltro_SelectedValueChanged(sender As System.Object, e As System.EventArgs)
        If iChange = 0 Then

        End If
    End Sub
    ''' <summary>
    ''' Shows the lines of one order tied to one authorization, ordered by Renglon, with quantities
    ''' and amounts formatted to two decimals.
    ''' </summary>
    Private Sub RellenaGridPedidosArti(ByVal sPedido As String, ByVal iId As Integer)
        On Error GoTo Err_RellenaGridPedidosArti
        Dim stSql As String = ""
        Dim CommSelect As SqlCommand
        Dim RsPedidosProveedorReng As SqlDataReader
        stSql = stSql & " Select Renglon,Pd.Factura,Pd.Cotizacion, Pd.Articulo,Pd.Descripcion,Estatus,"
        stSql = stSql & " Pd.Costo, Pd.PrecioVenta, Pd.ImporteCosto, Pd.ImportePrecioVenta,"
        stSql = stSql & " Pd.Iva, Pd.ImpIvacosto, Pd.ImpIvaPrecioVenta, Pd.Pedida, Pd.Recibida, Pd.Pendiente, Pd.Devuelta,"
        stSql = stSql & " Pd.SubtotalCosto, Pd.SubtotalPrecioVenta"
        stSql = stSql & " From AutorizacionesTallerDet PD"
        stSql = stSql & " Where Pd.Pedido= @Pedido" & "   and Id_Autorizacion= @Id_Autorizacion"
        stSql = stSql & " Order By Pd.Renglon Asc   "
        Me.Cursor = Cursors.WaitCursor
        CommSelect = New SqlCommand(stSql, Glb_cnnServer())
        CommSelect.Parameters.AddWithValue("@Pedido", Trim(sPedido))
        CommSelect.Parameters.AddWithValue("@Id_Autorizacion", iId)
        RsPedidosProveedorReng = CommSelect.ExecuteReader()
        GridArti.Rows.Clear()
        If RsPedidosProveedorReng.HasRows Then
            While RsPedidosProveedorReng.Read
                ' Values go in grid column order, not SELECT order: Pedida follows Descripcion,
                ' and Recibida, Pendiente and the returned quantity come last.
                GridArti.Rows.Add(Trim(RsPedidosProveedorReng("Renglon")), Trim(RsPedidosProveedorReng("Factura")), Trim(RsPedidosProveedorReng("Cotizacion")), Trim(RsPedidosProveedorReng("Articulo")), Trim(RsPedidosProveedorReng("Descripcion")), FormatNumber(RsPedidosProveedorReng("Pedida"), 2), FormatNumber(RsPedidosProveedorReng("Costo"), 2), FormatNumber(RsPedidosProveedorReng("PrecioVenta"), 2), FormatNumber(RsPedidosProveedorReng("ImporteCosto"), 2), FormatNumber(RsPedidosProveedorReng("ImportePrecioVenta"), 2), FormatNumber(RsPedidosProveedorReng("Iva"), 2), FormatNumber(RsPedidosProveedorReng("ImpIvacosto"), 2), FormatNumber(RsPedidosProveedorReng("ImpIvaPrecioVenta"), 2), FormatNumber(RsPedidosProveedorReng("SubtotalCosto"), 2), FormatNumber(RsPedidosProveedorReng("SubtotalPrecioVenta"), 2), FormatNumber(RsPedidosProveedorReng("Recibida"), 2), FormatNumber(RsPedidosProveedorReng("Pendiente"), 2), FormatNumber(RsPedidosProveedorReng("devuelta"), 2))
                ' Lines whose status is CANCELADO or ELIMINADO, in any case, are painted dark red
                ' with white text; all other lines keep the default style.
                If RsPedidosProveedorReng("Estatus").trim.ToString.ToUpper = "CANCELADO" Or RsPedidosProveedorReng("Estatus").trim.ToString.ToUpper = "ELIMINADO" Then
                    GridArti.Rows(GridArti.Rows.Count - 1).DefaultCellStyle.BackColor = Color.DarkRed
                    GridArti.Rows(GridArti.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                End If
            End While
        End If
        RsPedidosProveedorReng.Close()
        Me.Cursor = Cursors.Default
        Exit Sub
Err_RellenaGridPedidosArti:
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (RellenaGridPedidosArti)")
    End Sub
    ''' <summary>
    ''' Sets the request's EstatusAutorizacion to 0 and autorizado to 'NO', stamps the current time,
    ''' and commits; on error it rolls back when a transaction exists, shows the message and returns
    ''' False.
    ''' </summary>
    Private Function ActualizaAutorizacion(ByVal iID As Integer) As Boolean
        On Error GoTo Err_ActualizaAutorizacion
        Dim bRes As Boolean = False
        Glb_cnnServer().Dispose()
        Dim Sql As String
        Dim Tran As SqlTransaction = Glb_cnnServer().BeginTransaction
        Dim Cmd As SqlCommand
        Sql = ""
        Sql = " Update CliHistorialAutorizaciones set EstatusAutorizacion = 0, autorizado = 'NO'"
        Sql = Sql & " , FechaAutorizacion = @FechaAutorizacion"
        Sql = Sql & " Where Id_Empresa = @Id_Empresa"
        Sql = Sql & " and  Id_Autorizacion = @Id_Autorizacion"

        Cmd = New SqlCommand(Sql, Glb_cnnServer())
        ' The timestamp is sent as text in year/month/day, 24-hour format.
        Cmd.Parameters.AddWithValue("@FechaAutorizacion", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"))
        Cmd.Parameters.AddWithValue("@Id_Empresa", "" & Glb_Id_Empresa)
        Cmd.Parameters.AddWithValue("@Id_Autorizacion", iID)
        Cmd.Transaction = Tran
        Cmd.ExecuteNonQuery()

        Cmd = New SqlCommand(Sql, Glb_cnnServer())
        Cmd.Parameters.AddWithValue("@FechaAutorizacion", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"))
        Cmd.Parameters.AddWithValue("@Id_Empresa", "" & Glb_Id_Empresa)
        Cmd.Parameters.AddWithValue("@Id_Autorizacion", iID)
        Cmd.Transaction = Tran
        Cmd.ExecuteNonQuery()

        Tran.Commit()
        Return True
Err_ActualizaAutorizacion:
        bRes = False
        If Not Tran Is Nothing Then Tran.Rollback()
        MsgBox(Err.Description, vbCritical, "Error al intentar actualizar el estatus de la Solicitud de Autorizacion del pedido Taller)")
        Return bRes
    End Function
    Private Sub BtnAutorizar_Click(sender As System.Object, e As System.EventArgs) Handles BtnAutorizar.Click
        Autorizar("Si")
    End Sub
    ''' <summary>
    ''' Acts on the row holding the current cell; with an empty grid nothing happens. BtnAutorizar
    ''' passes "Si" as the answer.
    ''' </summary>
    Public Sub Autorizar(ByVal sRespuesta As String)
        'en el caso de que halla movimietnos pendientes por aturozar se prosigue
        If Grid.RowCount > 0 Then
            Dim iID_Autorizacion As Integer = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColId_Autorizacion").Value
            Dim sMovimiento As String = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Movimiento").Value)

            ' Param(2) declares three elements, indexes 0 to 2, and the integer id is stored as
            ' text.
            Dim Param(2) As String
            Dim Id(3) As String
            Param(0) = iID_Autorizacion
            Param(1) = sMovimiento
            Param(2) = sRespuesta
            SP_AutorizaCliHistorialAutorizaciones(Param)

            ' Reloading makes the grid show the status written by the stored procedure.
            RellenaGrid()
        End If
    End Sub
End Class
