' Searches the indirect-client documents and fills the grid, then handles the toolbar buttons of
' the form. EstableceSql turns the filter controls into SQL text and, through AgregaParametro,
' fills the shared ParametrosConsulta list. RellenaGrid must call it first, then binds that list
' to a command on Glb_cnnServer, reads the rows into Grid and colours them by status and service
' type. For the T02 company key the query reads a view; otherwise it unions invoices and open
' quotes. The buttons set AccionPedidoVenta to 1, 2 or 3, read the ColVenta cell of the current
' row and load that document before switching controls.
Imports System.Collections.Generic
Imports System.Data.SqlClient

Partial Public Class frmFact_Cli_Indirectos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Written by EstableceSql and read by RellenaGrid. It is cleared at the start of every build,
    ''' so its contents only match the SQL text returned by the latest EstableceSql call.
    ''' </summary>
    Private ParametrosConsulta As New List(Of SqlParameter)

#Region "Consultar"

#Region "Funciones de Carga de Datos"

    ''' <summary>
    ''' Returns the search SQL in one of two shapes. For companies other than T02, an outer select
    ''' wraps a derived table X holding the invoice select, the quote select, or both joined by
    ''' UNION ALL, and adds Poliza and CPoliza per Movimiento. For T02 it filters one of two views,
    ''' chosen by chkhistorico.
    ''' </summary>
    Private Function EstableceSql() As String
        Dim Sql As String = ""
        ' Set to 1 once the invoice select has been appended, so the quote branch knows whether it
        ' must be preceded by UNION ALL.
        Dim iHaySelectFacturas As Integer = 0
        Dim sql2 As String = ""

        ' Must run first: AgregaParametro ignores a name that is already listed, so a parameter
        ' left over from the previous search would keep its old value.
        ParametrosConsulta.Clear()

        If Glb_Cve_Empresa <> "T02" Then

            ' Sql holds only the base invoice select. It reaches sql2 only when the type combo
            ' allows invoices. Its column order must match the quote select below, because UNION
            ' ALL pairs columns by position.
            Sql = Sql & " Select Coalesce(Vta.TempAccion,'') as Accion,Coalesce(Vta.TempAutorizado,'') as Autorizado,id_Sucursal,Vta.Folio, Vta.Fecha, "
            Sql = Sql & " Vta.Id_Cliente,C.NOMBRE as NombreCliente,C.rfc, "
            Sql = Sql & " Vta.Movimiento, coalesce(Ser.TipoServicio,'')as TipoServicio,coalesce(Vta.MovimientoTaller,'') as MovimientoTaller,"
            Sql = Sql & " Coalesce(Ser.Caso,0) as Caso, "

            Sql = Sql & " Vta.Cotizacion ,                 "
            Sql = Sql & " Vta.Concepto,                 "
            Sql = Sql & " Vta.Renglones,                "
            Sql = Sql & " Vta.Cantidad,                   "
            Sql = Sql & " Vta.SubTotal,                 "
            Sql = Sql & " Vta.impuestoart,                   "
            Sql = Sql & " Vta.Descuentoart,                "
            Sql = Sql & " Vta.neto,                  "
            Sql = Sql & " Vta.TipoDocto,                "
            Sql = Sql & " Vta.TipoCredito,              "
            Sql = Sql & " Vta.Estatus,              "
            Sql = Sql & " Vta.Moneda,              "
            Sql = Sql & " Vta.tcambio,              "
            Sql = Sql & " Vta.fum,                  "
            ' Each CFDI field comes from the CLI_EdoCta row whose cve_documento is movimiento
            ' followed by id_cliente; movimiento 'F100' with client 'C7' matches 'F100C7'.
            ' Coalesce gives '' when there is no such row.
            Sql = Sql & " coalesce((select cfdi_uuid  from CLI_EdoCta d where d.id_empresa=vta.Id_Empresa and d.cve_documento = Vta.movimiento + Vta.id_cliente ),'') as cfdi_uuid,"
            Sql = Sql & " coalesce((select cfdi_canc_acuse from CLI_EdoCta d where d.id_empresa=vta.Id_Empresa and d.cve_documento = Vta.movimiento + Vta.id_cliente ),'') as cfdi_canc_acuse,"
            Sql = Sql & " Vta.id_usuario,Vta.AutorizoCliente "
            Sql = Sql & " From Facturas Vta   "
            Sql = Sql & " inner join  Clientes C on C.id_cliente=Vta.id_cliente and C.Tipo='INDIRECTO' "
            Sql = Sql & " Left Join   RecepcionMaquinaria Ser on Ser.Movimiento =Vta.MovimientoTaller "
            Sql = Sql & " Where Vta.Id_Empresa = @Id_Empresa AND Vta.TipoDocto = 'INDIRECTA'"
            ' Added whenever this path runs. The quote branch reuses the same name at 121, so one
            ' @Id_Empresa value serves both selects.
            AgregaParametro("@Id_Empresa", Glb_Id_Empresa.Trim())

            ' The outer select returns every column of X plus Poliza and CPoliza, which
            ' RellenaGrid reads for each row.
            sql2 = " select *, "

            ' Poliza and CPoliza are looked up in FacturasDet by Movimiento, for both invoices and
            ' quotes. They come back as '' when the document has no detail row.
            sql2 = sql2 & " coalesce((Select distinct(Poliza) From FacturasDet Where Movimiento=X.Movimiento ),'') as Poliza,"
            sql2 = sql2 & " coalesce((Select distinct(CPoliza) From FacturasDet Where Movimiento=X.Movimiento ),'') as CPoliza "
            sql2 = sql2 & " From ("

            If Trim(cboTipoDoctoConsulta.Text) = "TODOS" Or Trim(cboTipoDoctoConsulta.Text) = "TODAS" Or cboTipoDoctoConsulta.Text.Trim.ToUpper = "INDIRECTA" Then
                'Se concatena el sql armado con los filtros
                sql2 = sql2 & Sql
                'Filtramos por estatus
                If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
                    sql2 = sql2 & " And Vta.Estatus       = @Estatus"
                    AgregaParametro("@Estatus", Trim(CboEstatusConsulta.Text))
                End If
                'Filtremos por Vendedor
                If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
                    sql2 = sql2 & " And Vta.id_vendedor     = @Id_Vendedor"
                    ' The condition tests the combo text, but the value bound is SelectedValue,
                    ' the vendor key.
                    AgregaParametro("@Id_Vendedor", CboVendedorConsulta.SelectedValue.ToString.Trim)
                End If
                'Filtramos por moneda
                If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
                    sql2 = sql2 & " And Vta.c_Moneda     = @C_Moneda"
                    ' Convert.ToString turns a missing SelectedValue into an empty string rather
                    ' than failing.
                    AgregaParametro("@C_Moneda", Convert.ToString(cboMonedaConsulta.SelectedValue))
                End If
                'Filtramos por cliente
                If TxtClienteConsulta.Text.Trim.Length > 0 Then
                    sql2 = sql2 & " And Vta.id_cliente     = @Id_Cliente"
                    AgregaParametro("@Id_Cliente", TxtClienteConsulta.Text.Trim)
                End If
                'Filtramos por cotizacion
                If txtCotizacion.Text.Trim.Length > 0 Then
                    ' For invoices the text is matched inside Vta.cotizacion. Typing 12 binds
                    ' '%12%', which finds any quote number containing 12.
                    sql2 = sql2 & " And Vta.cotizacion  like @Cotizacion"
                    AgregaParametro("@Cotizacion", "%" & txtCotizacion.Text.Trim & "%")
                End If
                'Filtramos por sucursal
                If CboSucursalConsulta.SelectedValue <> 0 Then
                    sql2 = sql2 & " And Vta.Id_sucursal   = @Id_Sucursal"
                    AgregaParametro("@Id_Sucursal", CboSucursalConsulta.Text.Trim())
                End If
                'Filtramos por Fechas
                sql2 = sql2 & " And vta.Fecha >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00'"
                sql2 = sql2 & " And vta.Fecha <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59'"
                iHaySelectFacturas = 1
            End If

            If Trim(cboTipoDoctoConsulta.Text) = "TODOS" Or Trim(cboTipoDoctoConsulta.Text) = "TODAS" Or cboTipoDoctoConsulta.Text.Trim.ToUpper = "COTIZACION" Then

                ' UNION ALL is only written when the invoice branch was emitted, which is recorded
                ' in iHaySelectFacturas. With only COTIZACION selected, the quote select stands
                ' alone inside X.
                If iHaySelectFacturas = 1 Then
                    sql2 = sql2 & " union all "
                End If

                ' The columns mirror the invoice select position by position. Accion, Autorizado
                ' and the two CFDI fields are empty literals because quotes have none.
                sql2 = sql2 & " Select '' as Accion,'' as Autorizado,id_Sucursal,Vta.Folio, Vta.Fecha, "
                sql2 = sql2 & " Vta.Id_Cliente,C.NOMBRE as NombreCliente,C.RFC, "
                sql2 = sql2 & " Vta.Movimiento, coalesce(Ser.TipoServicio,'')as TipoServicio,coalesce(Vta.MovimientoTaller,'') as MovimientoTaller,"
                sql2 = sql2 & " Coalesce(Ser.Caso,0) as Caso,   "
                sql2 = sql2 & " Vta.Cotizacion ,  "
                sql2 = sql2 & " Vta.Concepto,  "
                sql2 = sql2 & " Vta.Renglones, "
                sql2 = sql2 & " Vta.Cantidad,Vta.SubTotal,  "
                sql2 = sql2 & " Vta.impuestoart,Vta.Descuentoart,  "
                sql2 = sql2 & " Vta.neto, Vta.TipoDocto,Vta.TipoCredito,Vta.Estatus,Vta.Moneda,Vta.tcambio,Vta.fum,    "
                sql2 = sql2 & " '' AS cfdi_uuid,'' AS cfdi_canc_acuse,"
                sql2 = sql2 & " Vta.id_usuario, Vta.AutorizoCliente"
                sql2 = sql2 & " From Facturas Vta   "
                sql2 = sql2 & " inner join  Clientes C on  C.id_cliente=Vta.id_cliente and C.Tipo='INDIRECTO'"
                sql2 = sql2 & " Left Join   RecepcionMaquinaria Ser on Ser.Movimiento =Vta.MovimientoTaller "
                sql2 = sql2 & " Where Vta.Id_Empresa = @Id_Empresa AND Vta.TipoDocto = 'COTIZACION'"
                AgregaParametro("@Id_Empresa", Glb_Id_Empresa.Trim())
                ' Quotes already marked FACTURADO, CANCELADO or PROCESADO are left out, so only
                ' quotes that are still open appear.
                sql2 = sql2 & " and Vta.ESTATUS NOT IN ('FACTURADO','CANCELADO','PROCESADO') "

                'Filtramos por sucursal
                If CboSucursalConsulta.SelectedValue <> 0 Then
                    ' These filters repeat the invoice ones with the same parameter names.
                    ' AgregaParametro keeps the first entry, so both branches bind one value taken
                    ' from the same control.
                    sql2 = sql2 & " And Vta.Id_sucursal   = @Id_Sucursal"
                    AgregaParametro("@Id_Sucursal", CboSucursalConsulta.Text.Trim())
                End If

                'Filtremos por Vendedor
                If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
                    sql2 = sql2 & " And Vta.id_vendedor     = @Id_Vendedor"
                    AgregaParametro("@Id_Vendedor", CboVendedorConsulta.SelectedValue.ToString.Trim)
                End If

                'Filtramos por moneda
                If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
                    sql2 = sql2 & " And Vta.c_Moneda     = @C_Moneda"
                    AgregaParametro("@C_Moneda", Convert.ToString(cboMonedaConsulta.SelectedValue))
                End If

                'Filtramos por cliente
                If TxtClienteConsulta.Text.Trim.Length > 0 Then
                    sql2 = sql2 & " And Vta.id_cliente     = @Id_Cliente"
                    AgregaParametro("@Id_Cliente", TxtClienteConsulta.Text.Trim)
                End If

                'Filtramos por cotizacion
                If txtCotizacion.Text.Trim.Length > 0 Then
                    ' For quotes, the cotizacion text is matched against Vta.movimiento instead,
                    ' using the same @Cotizacion value.
                    sql2 = sql2 & " And Vta.movimiento  like @Cotizacion"
                    AgregaParametro("@Cotizacion", "%" & txtCotizacion.Text.Trim & "%")
                End If

            End If

            ' Closes X and sorts the union by document type, date, branch, status and client.
            sql2 = sql2 & " ) X Order By X.TipoDocto,X.Fecha Asc,X.ID_SUCURSAL,X.ESTATUS, " & _
                  " X.id_Cliente Asc "

        Else

            ' In T02 mode the checkbox chooses between the historical view and the current view.
            ' Both expose the same filter columns used below.
            If chkhistorico.Checked = True Then
                sql2 = "select * from VerHistoricoFacturas"
            Else
                sql2 = "select * from VerFacturas"
            End If
            sql2 = sql2 & " Where Id_Empresa = @Id_Empresa"
            AgregaParametro("@Id_Empresa", Glb_Id_Empresa.Trim())
            If cboTipoDoctoConsulta.Text <> "TODOS" Then
                sql2 = sql2 & "  AND TipoDocto = @TipoDocto"
                AgregaParametro("@TipoDocto", cboTipoDoctoConsulta.Text)
            End If

            ' The same whole-day literal range as the invoice branch, applied to the view's Fecha.
            sql2 = sql2 & " And Fecha >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00'"
            sql2 = sql2 & " And Fecha <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59'"

            'Filtramos por sucursal
            If CboSucursalConsulta.SelectedValue <> 0 Then
                sql2 = sql2 & " And Id_sucursal   = @Id_Sucursal"
                AgregaParametro("@Id_Sucursal", CboSucursalConsulta.Text.Trim())
            End If

            'Filtremos por Vendedor
            If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
                sql2 = sql2 & " And id_vendedor     = @Id_Vendedor"
                AgregaParametro("@Id_Vendedor", CboVendedorConsulta.SelectedValue.ToString.Trim)
            End If

            'Filtramos por moneda
            If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
                sql2 = sql2 & " And c_Moneda     = @C_Moneda"
                AgregaParametro("@C_Moneda", Convert.ToString(cboMonedaConsulta.SelectedValue))
            End If

            'Filtramos por cliente
            If TxtClienteConsulta.Text.Trim.Length > 0 Then
                sql2 = sql2 & " And id_cliente     = @Id_Cliente"
                AgregaParametro("@Id_Cliente", TxtClienteConsulta.Text.Trim)
            End If

            'Filtramos por cotizacion
            If txtCotizacion.Text.Trim.Length > 0 Then
                sql2 = sql2 & " And movimiento  like @Cotizacion"
                AgregaParametro("@Cotizacion", "%" & txtCotizacion.Text.Trim & "%")
            End If

            ' The same sort order as the union path, applied directly to the view.
            sql2 = sql2 & " Order By TipoDocto,Fecha,id_sucursal,estatus,id_Cliente Asc "

        End If

        ' The result is the SQL text only. Its parameters stay in ParametrosConsulta for the
        ' caller to bind.
        EstableceSql = sql2

    End Function

    Private Sub AgregaParametro(ByVal Nombre As String, ByVal Valor As String)
        For Each P As SqlParameter In ParametrosConsulta
            If P.ParameterName = Nombre Then Exit Sub
        Next
        ParametrosConsulta.Add(New SqlParameter(Nombre, If(Valor, String.Empty)))
    End Sub

    ''' <summary>
    ''' Runs the search built by EstableceSql and refills Grid, keeping a running count in Renglon.
    ''' Any runtime error jumps to Err_RellenaGrid, which restores the cursor, closes the reader and
    ''' shows the message.
    ''' </summary>
    Public Sub RellenaGrid()
        On Error GoTo Err_RellenaGrid

        Dim Sql = ""
        ' The SQL must be built before the loop below, because building it rebuilds
        ' ParametrosConsulta.
        Sql = EstableceSql()
        Dim Cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        For Each P As SqlParameter In ParametrosConsulta
            ' Only name and value are copied, so the list's own SqlParameter objects are never
            ' attached to the command.
            Cmd.Parameters.AddWithValue(P.ParameterName, P.Value)
        Next
        ' The reader is opened before Grid is cleared. If the query fails, the handler runs and
        ' the grid keeps its previous rows.
        Dim Dr As SqlDataReader = Cmd.ExecuteReader
        Dim Renglon As Integer = 0

        Cursor = Cursors.WaitCursor
        Grid.Rows.Clear()
        Dim accionlocal As String = ""
        Dim autorizado As String = ""
        Dim cfdi_uuid As String = ""
        Dim cfdi_canc_acuse As String = ""
        ' The bar restarts at 0 for each search. Its Maximum grows row by row below, since the row
        ' count is not known in advance.
        Barra.Value = 0
        If Dr.HasRows Then

            Do While Dr.Read
                Barra.Value = Renglon
                ' Null Autorizado or Accion values become empty strings before trimming. For
                ' quotes the SQL already supplies ''.
                autorizado = Trim(IIf(Dr("Autorizado") Is System.DBNull.Value, "", Dr("Autorizado")))
                accionlocal = Trim(IIf(Dr("Accion") Is System.DBNull.Value, "", Dr("Accion")))

                ' Only FACTURA rows take the CFDI fields from the query.
                If Trim(Dr.Item("TipoDocto")) = "FACTURA" Then

                    cfdi_uuid = Trim(IIf(Dr("cfdi_uuid") Is System.DBNull.Value, "", Dr("cfdi_uuid")))
                    cfdi_canc_acuse = Trim(IIf(Dr("cfdi_canc_acuse") Is System.DBNull.Value, "", Dr("cfdi_canc_acuse")))

                ElseIf Trim(Dr.Item("TipoDocto")) = "COTIZACION" Then

                    ' For quotes the action column is derived from the status: PREFACTURA offers
                    ' Facturar, CAPTURA offers Prefacturar, and any other status offers nothing.
                    If Trim(Dr.Item("Estatus")).ToUpper = "PREFACTURA" Then

                        accionlocal = "Facturar"

                    ElseIf Trim(Dr.Item("Estatus")).ToUpper = "CAPTURA" Then

                        accionlocal = "Prefacturar"

                    Else

                        accionlocal = ""
                        autorizado = ""

                    End If
                    ' For quotes the Autorizado column shows SI when AutorizoCliente is 1, and NO
                    ' otherwise.
                    autorizado = IIf(Dr("AutorizoCliente") = 1, "SI", "NO")
                    cfdi_uuid = ""
                    cfdi_canc_acuse = ""

                End If

                'cargamos los datos
                Grid.Rows.Add(Trim(accionlocal) _
                               , autorizado _
                               , Trim(Dr.Item("TipoDocto")) _
                                , Trim(Dr.Item("id_sucursal")) _
                                , Trim(Dr.Item("TipoServicio")) _
                                , Trim(Dr.Item("MovimientoTaller")) _
                                , Trim(Dr.Item("Caso")) _
                                , Trim(Dr.Item("movimiento")) _
                                , Trim(cfdi_uuid) _
                                , Trim(Dr.Item("Estatus")) _
                                , Trim(cfdi_canc_acuse) _
                                , Format(Dr.Item("Fecha"), "dd/MM/yyyy") _
                                , Trim(Dr.Item("Cotizacion")) _
                                , Trim(Dr.Item("Poliza")) _
                                , Trim(Dr.Item("CPoliza")) _
                              , Trim(Dr.Item("Id_Cliente")), Trim(Dr.Item("NombreCliente")) _
                               , Trim(Dr.Item("Concepto")) _
                               , Trim(Dr.Item("Renglones")) _
                               , FormatNumber(Dr.Item("cantidad"), 2) _
                                , FormatNumber(Dr.Item("SubTotal"), 2) _
                                , FormatNumber(Dr.Item("impuestoart"), 2) _
                                , FormatNumber(Dr.Item("descuentoart"), 2) _
                                , FormatNumber(Dr.Item("neto"), 2) _
                                , Trim(Dr.Item("Moneda")), Trim(Dr.Item("Tcambio")) _
                                , Trim(Dr.Item("TipoCredito")) _
                                , Format(Dr.Item("Fum"), "dd/MM/yyyy HH:mm:ss") _
                                , Trim(Dr.Item("id_Usuario")) _
                                , Trim(Dr.Item("RFC")))

                ' The whole row is coloured by status: grey for CAPTURA, light yellow for
                ' ACTUALIZAD and NORMAL, black for CANCELADO, maroon for REVOCADO. Other statuses
                ' keep the grid default.
                If Trim(Dr.Item("Estatus")).ToString.ToUpper = "CAPTURA" Then

                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGray
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black

                ElseIf Trim(Dr.Item("Estatus")).ToString.ToUpper = "ACTUALIZAD" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black

                ElseIf Trim(Dr.Item("Estatus")).ToString.ToUpper = "NORMAL" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black

                ElseIf Trim(Dr.Item("Estatus")).ToString.ToUpper = "CANCELADO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Black
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White

                ElseIf Trim(Dr.Item("Estatus")).ToString.ToUpper = "REVOCADO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Maroon
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White

                End If

                ' The two service cells are coloured green for FACTURABLE and salmon for GARANTIA.
                ' Other values leave them uncoloured.
                If Trim(Dr.Item("TipoServicio")).ToString.ToUpper = "FACTURABLE" Then

                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoServicio").Style.BackColor = Color.LightGreen
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColServicio").Style.BackColor = Color.LightGreen

                ElseIf Trim(Dr.Item("TipoServicio")).ToString.ToUpper = "GARANTIA" Then

                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoServicio").Style.BackColor = Color.LightSalmon
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColServicio").Style.BackColor = Color.LightSalmon

                End If

                ' The type cell is always set to white with dark blue text, overriding the row
                ' colour set above.
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = Color.White
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = Color.DarkBlue

                ' The bar's Maximum always runs one step ahead of its Value, so Value never
                ' exceeds it. After the first row Maximum is 1 and Value is 1; the next row sets
                ' Value to 1, then Maximum to 2 and Value to 2.
                Renglon = Renglon + 1
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1

            Loop

        End If
        Me.Cursor = Cursors.Default

        ' For company EAGLE, columns 4 to 6 are hidden. Going by the order of Rows.Add, these are
        ' TipoServicio, MovimientoTaller and Caso.
        If Glb_Id_Empresa = "EAGLE" Then
            Grid.Columns(4).Visible = False
            Grid.Columns(5).Visible = False
            Grid.Columns(6).Visible = False
        End If

        ' The title shows how many rows were loaded, which is 0 when the reader had none.
        Me.Text = My.Application.Info.ProductName & " (" & Renglon & ") Documentos Encontrados "
        Dr.Close()
        Dr = Nothing
        Exit Sub

' Reached from any failing statement above. It restores the cursor, closes the reader if one was
' opened and shows the error text.
Err_RellenaGrid:
        Me.Cursor = Cursors.Default
        If Dr IsNot Nothing Then Dr.Close()
        Dr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")

    End Sub

#End Region

#Region "Botonera de Accion"

    Private Sub BtnExporta_a_Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExporta_a_Excel.Click

        ' Export runs only after a Yes answer, with the wait cursor shown during the call.
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSalir.Click

        Me.Close()

    End Sub

    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click

        ' Mode 1 means a new document. The screen is switched to edit state and then every header,
        ' article and tab field is reset before focus goes to the date.
        AccionPedidoVenta = 1
        DesActivaAcciones()
        ActivaOpciones()
        ActivaControles()
        Reset()
        resetArticulo()
        ResetTABS()
        DpFecha.Focus()
        Me.Text = My.Application.Info.ProductName & " ( Nuevo DOCUMENTO )"

    End Sub

    ''' <summary>
    ''' Mode 2 requires a grid row. The document comes from the ColVenta cell of the current cell's
    ''' row.
    ''' </summary>
    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click

        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        AccionPedidoVenta = 2
        Reset()
        resetArticulo()
        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString
        ' From the returned array, element 1 is read as the status and element 3 as the client
        ' authorization flag.
        Dim DatosEstatusPedido() As String = DameEstatusPedidoVenta(PedidoVenta)
        EstatusPedidoVenta = DatosEstatusPedido(1)
        Dim Autorizado As String = DatosEstatusPedido(3).ToString.Trim

        ' Only documents in CAPTURA can be edited. Reset has already cleared the form, so a
        ' refused document leaves it empty.
        If UCase(Trim(EstatusPedidoVenta)) <> "CAPTURA" Then
            MsgBox("El Documento Seleccionado : " & Trim(PedidoVenta) & " No Presenta un Estatus de Captura, no es Posible Modificarlo", MsgBoxStyle.Critical, "Estatus Incorrecto")
            Exit Sub
        End If

        ' An authorization flag of "1" blocks editing even while the status is still CAPTURA.
        If Autorizado.ToString.Trim = "1" Then
            MsgBox("El Documento Seleccionado : " & Trim(PedidoVenta) & " ya fue autorizado por el Cliente, no es Posible Modificarlo", MsgBoxStyle.Critical, "Estatus Incorrecto")
            Exit Sub
        End If

        ' Controls are switched to edit mode only when TraerDatosPedidoVenta finds the document.
        If TraerDatosPedidoVenta(PedidoVenta) = True Then

            DesActivaAcciones()
            ActivaOpciones()
            ActivaControles()
            ResetTABS()
            Me.Text = My.Application.Info.ProductName & " ( Modificar Documento )"

        Else

            MsgBox("El Documento Seleccionado No Se Localizo, Refresca Datos e Intenta de Nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")

        End If

        ' Reached after a load attempt, whether or not the document was found. The early exits
        ' above skip it.
        txtCantidad.Enabled = True

    End Sub

    ''' <summary>
    ''' Mode 3 opens the selected document read-only. Unlike modify, it has no status or
    ''' authorization check.
    ''' </summary>
    Private Sub cmdConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConsultar.Click

        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        AccionPedidoVenta = 3

        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString

        If TraerDatosPedidoVenta(PedidoVenta) = True Then

            ' DesActivaControles is called here where modify calls ActivaControles, so the loaded
            ' fields stay locked.
            DesActivaControles()
            ActivaOpciones()
            DesActivaAcciones()
            ResetTABS()
            Me.Text = My.Application.Info.ProductName & " ( Consultando DOCUMENTO )"

        Else

            MsgBox("El DOCUMENTO Seleccionado no se localizo, refresca los datos e intenta de nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")

        End If

    End Sub

#End Region

#End Region

End Class
