' Lists customer price requests for articles on quotations, joined to their movement in facturas,
' and lets the user authorize or reject the pending ones. The filters are company, branch,
' movement text, date range, customer, article and status. RellenaGrid gets both its SQL text and
' its parameters from EstableceSql through one shared SqlCommand, then fills the grid and colors
' each row by status. Clicking an Autorizar or Rechazar cell asks for confirmation, passes the row
' Id to the matching CLI_ routine and reloads the grid when that routine reports "0". The customer
' and article pickers fill the filter boxes from global values set by their selection dialogs.
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports Microsoft.Office.Interop

Public Class frmAutorizaPrecioCliente
    ''' <summary>
    ''' Set to 0 while Load fills the combos and to 1 once Load has finished.
    ''' </summary>
    Dim iOpcCbos As Integer = 0
    Private NombreHoja As String
    Private Control As Integer
    Private dtDatosTemp As DataTable = Nothing
    Private RowTemDetalle As DataRow
    ''' <summary>
    ''' Excel COM objects that releaseObject closes, quits and releases.
    ''' </summary>
    Private XlApp As Microsoft.Office.Interop.Excel.Application
    Private xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
    Private xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Adds its parameters to Cmd as a side effect, so the returned text only works when run on
    ''' that same command object.
    ''' </summary>
    Private Function EstableceSql(ByVal Cmd As SqlCommand) As String
        Dim Sql As String = ""


        Sql = Sql & " Select A.Id,F.Id_Sucursal,A.FechaSolicita, A.Movimiento,A.Id_Cliente, f.nomfac as nombre ,"
        Sql = Sql & " A.Articulo, A.Concepto, A.PrecioLista, A.PrecioSolicitado, "
        ' RellenaGrid compares these exact labels to decide the buttons and colors. Any Autorizado
        ' value other than 0 or 1, null included, shows as RECHAZADO, while the status filter
        ' below matches only -1.
        Sql = Sql & " Case When A.Autorizado= 0 then 'PENDIENTE' When A.Autorizado= 1 then 'AUTORIZADO' Else 'RECHAZADO' End  Autorizado,"
        Sql = Sql & " A.Solicita "
        Sql = Sql & " From CLI_PrecioxArtxMov A "
        Sql = Sql & " Inner Join facturas f on   A.Movimiento = f.movimiento "
        Sql = Sql & " Where F.Id_Empresa = @Id_Empresa"
        Cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa)
        Sql = Sql & " And A.Estatus =1 "
        ' A branch combo value of 0 leaves every branch in the result.
        If CboSucursalConsulta.SelectedValue <> 0 Then
            Sql = Sql & " And f.Id_sucursal   = @Id_Sucursal"
            Cmd.Parameters.AddWithValue("@Id_Sucursal", CboSucursalConsulta.Text.Trim)
        End If
        If txtCotizacion.Text.Trim.Length > 0 Then
            ' Substring match, so typing 123 finds a movement such as COT-1234.
            Sql = Sql & " And A.movimiento  like '%' + @Movimiento + '%'"
            Cmd.Parameters.AddWithValue("@Movimiento", txtCotizacion.Text.Trim)
        End If
        ' The range covers whole days: with both pickers on the same date, only requests from
        ' 00:00:00 to 23:59:59 of that day are returned.
        Sql = Sql & " And A.FechaSolicita >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00'"
        Sql = Sql & " And A.FechaSolicita <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59'"
        If txtIdCliente.Text.Trim.Length > 0 Then
            Sql = Sql & " And A.id_cliente     = @Id_Cliente"
            Cmd.Parameters.AddWithValue("@Id_Cliente", txtIdCliente.Text.Trim)
        End If
        If TxtArticulo.Text.Trim.Length > 0 Then
            Sql = Sql & " And A.Articulo = @Articulo"
            Cmd.Parameters.AddWithValue("@Articulo", TxtArticulo.Text.Trim)
        End If
        ' Any other status text, such as a blank combo, adds no status condition, so all three
        ' states are listed.
        If UCase(Trim(CboEstatusConsulta.Text)) = "PENDIENTE" Then
            Sql = Sql & " And A.Autorizado=0"
        ElseIf UCase(Trim(CboEstatusConsulta.Text)) = "AUTORIZADO" Then
            Sql = Sql & " And A.Autorizado=1"
        ElseIf UCase(Trim(CboEstatusConsulta.Text)) = "RECHAZADO" Then
            Sql = Sql & " And A.Autorizado=-1"
        End If
        Sql = Sql & " Order By A.Id Asc "

        EstableceSql = Sql

    End Function

    ''' <summary>
    ''' Runs on the shared Glb_cnnServer connection and closes the reader before leaving, on success
    ''' or error, so the connection can be reused. Errors reset the cursor and show Err.Description
    ''' instead of propagating.
    ''' </summary>
    Public Sub RellenaGrid()
        On Error GoTo L0
        Dim Sql As String = ""
        Dim Cmd As New SqlCommand("", Conexiones.Glb_cnnServer)
        Sql = EstableceSql(Cmd)
        Cmd.CommandText = Sql

        Dim Dr As SqlDataReader = Cmd.ExecuteReader

        Dim Registros As Int32 = 0
        Dim Autorizar As String
        Dim Rechazar As String
        Dim Tipo As String
        Me.Cursor = Cursors.WaitCursor
        ' The grid is cleared first, so an empty result leaves no rows and the title reads (0).
        Grid.Rows.Clear()
        Barra.Value = 0
        If Dr.HasRows Then
            While Dr.Read
                Barra.Value = Registros
                Tipo = Trim(Dr("Autorizado"))
                ' Only pending rows get button text. Grid_CellContentClick ignores cells with
                ' empty text, so a decided request cannot be authorized or rejected again.
                If Trim(Dr("Autorizado")) = "PENDIENTE" Then
                    Autorizar = "Autorizar"
                    Rechazar = "Rechazar"
                Else
                    Autorizar = ""
                    Rechazar = ""
                End If


                ' The value order must match the grid's column order. Prices are stored as
                ' currency strings, so ColPrecioSolicitado is later read back as formatted text.
                Grid.Rows.Add(Dr("Id"), Autorizar, Rechazar, Dr("FechaSolicita"), Trim(Dr("id_sucursal")), Trim(Dr("Movimiento")), Trim(Dr("Id_Cliente")), Trim(Dr("Nombre")), Trim(Dr("Articulo")), Trim(Dr("Concepto")), FormatCurrency(Dr("PrecioLista")), FormatCurrency(Dr("PrecioSolicitado")), Trim(Dr("Solicita")))


                ' Authorized rows are light green, rejected rows dark gray and pending rows light
                ' gray. After that, the requested-price cell of every row is set to white with
                ' dark red text.
                If Trim(Dr("Autorizado")).ToString.ToUpper = "AUTORIZADO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGreen
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                ElseIf Trim(Dr("Autorizado")).ToString.ToUpper = "RECHAZADO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.DarkGray
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                Else
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGray
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                End If


                Grid.Rows(Grid.Rows.Count - 1).Cells("ColPrecioSolicitado").Style.BackColor = Color.White
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColPrecioSolicitado").Style.ForeColor = Color.DarkRed

                Registros = Registros + 1
                ' Maximum is raised to one above the current value before the increment, so Value
                ' never exceeds it. For the first row: Value 0, Maximum 1, Value 1. For the
                ' second: Value 1, Maximum 2, Value 2.
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
            End While
        End If

        Me.Cursor = Cursors.Default
        ' With five rows the caption ends in (5) Registros Encontrados.
        Me.Text = My.Application.Info.ProductName & " (" & Registros & ") Registros Encontrados "
        Dr.Close()
        Dr = Nothing

        Exit Sub
L0:
        Me.Cursor = Cursors.Default
        ' Dr is still Nothing if the error happened before ExecuteReader returned.
        If Dr IsNot Nothing AndAlso Not Dr.IsClosed Then Dr.Close()
        Dr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
    End Sub

    ''' <summary>
    ''' Status defaults to PENDIENTE, so the first refresh shows only requests awaiting a decision.
    ''' </summary>
    Private Sub frmAutorizaPrecioCliente_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        iOpcCbos = 0
        pubRellenarCboSucursales(CboSucursalConsulta, True, Glb_TipoSucursales_Clientes)
        CboEstatusConsulta.Text = "PENDIENTE"
        VOficina.btnMostrar(cmdRefrescar)
        iOpcCbos = 1

    End Sub
    Private Sub frmAutorizaPrecioCliente_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        ' Any error raised while resizing is ignored.
        On Error Resume Next
        ' The tab is kept 40 pixels shorter than the form, and the grid fills the tab below the
        ' filter frame.
        SSTab.Height = Me.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 40
    End Sub


    ''' <summary>
    ''' Reads the row's key values first, then acts only when the clicked column is ColAutorizar or
    ''' ColRechazar and its cell has text. Header clicks, with a row index below 0, are ignored.
    ''' </summary>
    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick

        On Error GoTo L0

        Dim iRow As Integer
        Dim Id As Integer
        Dim Movimiento, Articulo, nombrecliente, PrecioSolicitado As String

        iRow = e.RowIndex
        'Control de Encabezado
        If iRow < 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Id = Grid.Rows(iRow).Cells("ColId").Value
        Movimiento = Grid.Rows(iRow).Cells("ColMovimiento").Value
        Articulo = Grid.Rows(iRow).Cells("ColArticulo").Value
        PrecioSolicitado = Grid.Rows(iRow).Cells("ColPrecioSolicitado").Value
        nombrecliente = Grid.Rows(iRow).Cells("ColCliente").Value & "-" & Grid.Rows(iRow).Cells("ColNombreCliente").Value


        If Grid.CurrentCell.RowIndex <= Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then
            If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLAUTORIZAR" AndAlso CStr(Grid.Rows(iRow).Cells(e.ColumnIndex).Value) <> "" Then
                If MsgBox("Cotizacion [" & Movimiento & "] Articulo [" & Articulo & "] - Cliente " & nombrecliente & " - Precio Autorizado " & PrecioSolicitado, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Autorizar Precio") = MsgBoxResult.Yes Then
                    ' Success is signalled by "0" in the first element of the result. Any other
                    ' value shows no message and leaves the grid as it was.
                    If CLI_Autorizar_PrecioxArtxMov(Id)(0).ToString.Trim = "0" Then
                        MsgBox("El Precio para el articulo " & Articulo.Trim & " ha sido Autorizado para la Cotizacion " & Movimiento.Trim & "  Cliente " & nombrecliente, MsgBoxStyle.Information, "Atencion")
                        RellenaGrid()
                    End If
                End If
            End If

            If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLRECHAZAR" AndAlso CStr(Grid.Rows(iRow).Cells(e.ColumnIndex).Value) <> "" Then
                If MsgBox("Cotizacion [" & Movimiento & "] Articulo [" & Articulo & "] - Cliente " & nombrecliente & " - Precio Autorizado " & PrecioSolicitado, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Rechazar Precio") = MsgBoxResult.Yes Then
                    ' Same contract as authorization: only "0" confirms the rejection and triggers
                    ' the reload.
                    If CLI_Rechazar_PrecioxArtxMov(Id)(0).ToString.Trim = "0" Then
                        MsgBox("El Precio para el articulo " & Articulo.Trim & " ha sido Rechazado para la Cotizacion " & Movimiento.Trim & "  Cliente " & nombrecliente, MsgBoxStyle.Exclamation, "Atencion")
                        RellenaGrid()
                    End If
                End If
            End If
        End If

        Me.Cursor = Cursors.Default
        Exit Sub
L0:
        ' The error path also restores the cursor, because the wait cursor was set before the row
        ' values were read.
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error " & Err.Number.ToString)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The dialog leaves its choice in Glb_IdCliente and Glb_NombreCliente. Writing txtIdCliente
    ''' also fires its TextChanged handler, which looks the customer up again.
    ''' </summary>
    Private Sub CmdBuscaCliente_Click(sender As Object, e As EventArgs) Handles CmdBuscaCliente.Click
        On Error Resume Next
        frmSelCliente.ShowDialog()
        txtIdCliente.Text = Glb_IdCliente
        txtNombreCliente.Text = " " & Glb_NombreCliente
        cmdRefrescar.Focus()
    End Sub

    ''' <summary>
    ''' Runs a lookup on every text change, then copies Glb_NombreCliente into the name box. Errors
    ''' are ignored.
    ''' </summary>
    Private Sub txtIdCliente_TextChanged(sender As Object, e As EventArgs) Handles txtIdCliente.TextChanged
        On Error Resume Next
        If txtIdCliente.Text.Trim.Length > 0 Then
            Conexiones.CLI_SP_TraerDatosxCliente(txtIdCliente.Text)
            txtNombreCliente.Text = Glb_NombreCliente
        End If
    End Sub

    ''' <summary>
    ''' Calls the LostFocus handler directly so the picked article goes through the same name lookup
    ''' as a typed one.
    ''' </summary>
    Private Sub cmdBuscaArticulo_Click(sender As Object, e As EventArgs) Handles cmdBuscaArticulo.Click
        On Error Resume Next
        frmSelArticulo.ShowDialog()
        TxtArticulo.Text = Glb_Articulo
        txtNombreArticulo.Text = Conexiones.TraeArticulo(TxtArticulo.Text, "")
        TxtArticulo_LostFocus(sender, e)
    End Sub
    ''' <summary>
    ''' If the lookup fails, the message is shown, the article code is cleared and focus returns to
    ''' the box for another try.
    ''' </summary>
    Private Sub TxtArticulo_LostFocus(sender As Object, e As EventArgs) Handles TxtArticulo.LostFocus
        On Error GoTo L0
        If TxtArticulo.Text.Trim.Length > 0 Then
            txtNombreArticulo.Text = Conexiones.TraeArticulo(Trim(TxtArticulo.Text), "")
        End If
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical, Str(Err.Number) & "Al traer articulo")
        TxtArticulo.Text = ""
        TxtArticulo.Focus()
    End Sub
    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes the workbook without saving, quits Excel and releases the three COM objects from the
    ''' sheet upward. If any step throws, the references are still cleared, and GC.Collect runs in
    ''' every case so the released objects can be finalized.
    ''' </summary>
    Private Sub releaseObject()
        Try
            xlWorkBook.Close(False)
            XlApp.Quit()
            If (xlWorkSheet IsNot Nothing) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlWorkSheet)
            If (xlWorkBook IsNot Nothing) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlWorkBook)
            If (XlApp IsNot Nothing) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(XlApp)
            xlWorkBook = Nothing
            XlApp = Nothing
            xlWorkSheet = Nothing
        Catch ex As Exception
            xlWorkBook = Nothing
            XlApp = Nothing
            xlWorkSheet = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
End Class
