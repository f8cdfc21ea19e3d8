' Builds and runs the search for documents of type 'REFACTURA' from the filter controls, shows
' them in a colour-coded grid, and handles the export, exit, new and modify buttons. RellenaGrid
' creates a command on the shared connection Glb_cnnServer and passes it to EstableceSql, which
' both returns the SQL text and adds the parameters to that same command. The query is a UNION ALL
' of two branches: one for documents not in CAPTURA status, filtered by date or by missing CFDI
' data, and one for documents in CAPTURA status, which has no date filter. The new and modify
' handlers set the shared mode flag AccionPedidoVenta to 1 or 2. Modify also fills Cve_DoctoReFact
' and MovimientoRefact from the selected grid row before loading the document.
Partial Public Class frmReFacturacion
    Inherits System.Windows.Forms.Form

#Region "Filtrar Grid"

    ''' <summary>
    ''' Returns the SQL text and, as a side effect, adds the parameters to Cmd, so Cmd must be a
    ''' fresh command with no parameters yet. Parameters are added only while building the first
    ''' branch, and the second branch reuses them by name. Each filter test in the second branch
    ''' must therefore match the first branch's test exactly, or the SQL would name a parameter that
    ''' was never added.
    ''' </summary>
    Private Function EstableceSql(ByVal Cmd As SqlClient.SqlCommand) As String
        ' The outer "Select * From (...) Xa" wraps the whole union so that a single Order By can
        ' sort rows from both branches together.
        Dim sSQL As String = " Select  * From "
        sSQL = sSQL + " ( Select  "
        ' Coalesce turns a movement with no FacturasDet rows into an empty string. The subquery
        ' returns one value only when all detail rows of the movement share a single Poliza.
        sSQL = sSQL + " coalesce((Select distinct(Poliza) From FacturasDet Where Movimiento=Vta.Movimiento ),'') as Poliza,"
        sSQL = sSQL + " coalesce((Select distinct(CPoliza) From FacturasDet Where Movimiento=Vta.Movimiento ),'') as CPoliza,"
        sSQL = sSQL + "  Coalesce(Vta.TempAccion,'') as Accion,Coalesce(Vta.TempAutorizado,'') as Autorizado,id_Sucursal,Vta.Folio, Vta.Fecha,  Vta.Id_Cliente,C.NOMBRE as NombreCliente,c.RFC, "
        sSQL = sSQL + " Vta.Movimiento, coalesce(Ser.TipoServicio,'')as TipoServicio,coalesce(Vta.MovimientoTaller,'') as MovimientoTaller,"
        sSQL = sSQL + " Coalesce(Ser.Caso,0) as Caso, "
        sSQL = sSQL + " Vta.Cotizacion ,                 "
        ' CLI_EdoCta is keyed by a document id joined directly to the client id. The _Fact columns
        ' look up the document in Cotizacion, while cfdi_uuid and cfdi_canc_acuse further down
        ' look up the row's own Movimiento.
        sSQL = sSQL + " coalesce((select cfdi_uuid  from CLI_EdoCta where cve_documento = Vta.Cotizacion + Vta.id_cliente ),'') as cfdi_uuid_Fact,"
        sSQL = sSQL + " coalesce((select cfdi_canc_acuse  from CLI_EdoCta where cve_documento = Vta.Cotizacion + Vta.id_cliente ),'') as cfdi_canc_acuse_Fact,"
        sSQL = sSQL + " Vta.Concepto,                 "
        sSQL = sSQL + " Vta.Renglones,                "
        sSQL = sSQL + " Vta.Cantidad,                   "
        sSQL = sSQL + " Vta.SubTotal,                 "
        sSQL = sSQL + " Vta.impuestoart,                   "
        sSQL = sSQL + " Vta.Descuentoart,                "
        sSQL = sSQL + " Vta.neto,                  "
        sSQL = sSQL + " Vta.TipoDocto,                "
        sSQL = sSQL + " Vta.TipoCredito,              "
        sSQL = sSQL + " Vta.Estatus,              "
        sSQL = sSQL + " Vta.Moneda,              "
        sSQL = sSQL + " Vta.tcambio,              "
        sSQL = sSQL + " Vta.fum,                  "
        sSQL = sSQL + " coalesce((select cfdi_uuid  from CLI_EdoCta where cve_documento = Vta.movimiento + Vta.id_cliente ),'') as cfdi_uuid,"
        sSQL = sSQL + " coalesce((select cfdi_canc_acuse from CLI_EdoCta where cve_documento = Vta.movimiento + Vta.id_cliente ),'') as cfdi_canc_acuse,"
        sSQL = sSQL + " Vta.id_usuario,Vta.AutorizoCliente "
        sSQL = sSQL + " From Facturas Vta   "
        sSQL = sSQL + " inner join  Clientes C on C.id_cliente=Vta.id_cliente "
        sSQL = sSQL + " Left Join   RecepcionMaquinaria Ser on Ser.Movimiento =Vta.MovimientoTaller "
        ' This single @Id_Empresa parameter serves the Where clause of both union branches.
        Cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa.Trim())
        sSQL = sSQL + " Where Vta.Id_Empresa = @Id_Empresa AND Vta.TipoDocto = 'REFACTURA'"

        If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
            Cmd.Parameters.AddWithValue("@Estatus", Trim(CboEstatusConsulta.Text))
            sSQL = sSQL + " And Vta.Estatus       = @Estatus"
        End If

        ' CAPTURA rows are left out here because the second branch returns them, so no document
        ' appears twice in the union.
        sSQL = sSQL & " And Vta.Estatus       <> 'CAPTURA'"

        If Trim(CboTipoCreditoConsulta.Text) <> "TODOS" And Trim(CboTipoCreditoConsulta.Text) <> "TODAS" And Trim(CboTipoCreditoConsulta.Text) <> "" Then
            Cmd.Parameters.AddWithValue("@TipoCredito", Trim(CboTipoCreditoConsulta.Text))
            sSQL = sSQL + " And Vta.TipoCredito   = @TipoCredito"
        End If

        If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
            Cmd.Parameters.AddWithValue("@Vendedor", CboVendedorConsulta.SelectedValue.ToString.Trim)
            sSQL = sSQL + " And Vta.id_vendedor     = @Vendedor"
        End If

        If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
            ' Convert.ToString gives an empty string when SelectedValue is Nothing, so the
            ' parameter still gets a value.
            Cmd.Parameters.AddWithValue("@Moneda", Convert.ToString(cboMonedaConsulta.SelectedValue))
            sSQL = sSQL + " And Vta.c_Moneda     = @Moneda"
        End If

        If TxtClienteConsulta.Text.Trim.Length > 0 Then
            Cmd.Parameters.AddWithValue("@Cliente", TxtClienteConsulta.Text.Trim())
            sSQL = sSQL + " And Vta.id_cliente     = @Cliente"
        End If

        ' SelectedValue 0 means all branches. The parameter takes the combo's displayed Text, so
        ' that text must equal the id_sucursal stored in Facturas.
        If CboSucursalConsulta.SelectedValue <> 0 Then
            Cmd.Parameters.AddWithValue("@Sucursal", CboSucursalConsulta.Text.Trim)
            sSQL = sSQL + " And Vta.Id_sucursal   = @Sucursal"
        End If

        ' Three modes that exclude one another: documents in ACTUALIZAD with no UUID yet,
        ' CANCELADO documents with no cancellation acuse, or otherwise a date range. The
        ' pending-stamp box wins when both boxes are checked. These conditions are ANDed with the
        ' status combo, so choosing any other status there together with a checkbox returns
        ' nothing from this branch.
        If chkFactPendTimbrar.Checked = True Then
            sSQL = sSQL & " AND  coalesce((select cfdi_uuid  from CLI_EdoCta where cve_documento = Vta.movimiento + Vta.id_cliente ),'') =''"
            sSQL = sSQL & " AND Vta.Estatus='ACTUALIZAD'"
        Else
            If chk_Fact_SinAcuse.Checked = True Then
                sSQL = sSQL & " AND coalesce((select cfdi_canc_acuse from CLI_EdoCta where cve_documento = Vta.movimiento + Vta.id_cliente ),'')  =''"
                sSQL = sSQL & " AND Vta.Estatus='CANCELADO'"
            Else
                ' The dates are written into the SQL as literal text. The start day counts from
                ' 00:00:00 and the end day up to 23:59:59, so equal start and end dates still
                ' return that whole day.
                sSQL = sSQL + " And vta.Fecha >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00'"
                sSQL = sSQL + " And vta.Fecha <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59'"
            End If

        End If

        ' The test uses the joined RecepcionMaquinaria row, so documents with no taller movement
        ' (TipoServicio null) are dropped whenever a service type is chosen. The parameter takes
        ' the untrimmed Text.
        If Len(Trim(CboTipoServicio.Text)) > 0 And Trim(CboTipoServicio.Text) <> "TODOS" Then
            Cmd.Parameters.AddWithValue("@TipoServicio", CboTipoServicio.Text)
            sSQL = sSQL & " and ser.TipoServicio= @TipoServicio  "
        End If

        ' UNION ALL requires the second Select to list the same columns, in the same order and
        ' with compatible types, as the first.
        sSQL = sSQL & " union all "

        'bloque de captura de pedidos-ventas

        sSQL = sSQL + " select  "
        sSQL = sSQL + " coalesce((Select distinct(Poliza) From FacturasDet Where Movimiento=Vta.Movimiento ),'') as Poliza,"
        sSQL = sSQL + " coalesce((Select distinct(CPoliza) From FacturasDet Where Movimiento=Vta.Movimiento ),'') as CPoliza,"
        sSQL = sSQL + "  Coalesce(Vta.TempAccion,'') as Accion,Coalesce(Vta.TempAutorizado,'') as Autorizado,id_Sucursal,Vta.Folio, Vta.Fecha,  Vta.Id_Cliente,C.NOMBRE as NombreCliente,c.RFC, "
        sSQL = sSQL + " Vta.Movimiento, coalesce(Ser.TipoServicio,'')as TipoServicio,coalesce(Vta.MovimientoTaller,'') as MovimientoTaller,"
        sSQL = sSQL + " Coalesce(Ser.Caso,0) as Caso, "
        sSQL = sSQL + " Vta.Cotizacion ,                 "
        sSQL = sSQL + " coalesce((select cfdi_uuid  from CLI_EdoCta where cve_documento = Vta.Cotizacion + Vta.id_cliente ),'') as cfdi_uuid_Fact,"
        sSQL = sSQL + " coalesce((select cfdi_canc_acuse  from CLI_EdoCta where cve_documento = Vta.Cotizacion + Vta.id_cliente ),'') as cfdi_canc_acuse_Fact,"
        sSQL = sSQL + " Vta.Concepto,                 "
        sSQL = sSQL + " Vta.Renglones,                "
        sSQL = sSQL + " Vta.Cantidad,                   "
        sSQL = sSQL + " Vta.SubTotal,                 "
        sSQL = sSQL + " Vta.impuestoart,                   "
        sSQL = sSQL + " Vta.Descuentoart,                "
        sSQL = sSQL + " Vta.neto,                  "
        sSQL = sSQL + " Vta.TipoDocto,                "
        sSQL = sSQL + " Vta.TipoCredito,              "
        sSQL = sSQL + " Vta.Estatus,              "
        sSQL = sSQL + " Vta.Moneda,              "
        sSQL = sSQL + " Vta.tcambio,              "
        sSQL = sSQL + " Vta.fum,                  "
        sSQL = sSQL + " coalesce((select cfdi_uuid  from CLI_EdoCta where cve_documento = Vta.movimiento + Vta.id_cliente ),'') as cfdi_uuid,"
        sSQL = sSQL + " coalesce((select cfdi_canc_acuse from CLI_EdoCta where cve_documento = Vta.movimiento + Vta.id_cliente ),'') as cfdi_canc_acuse,"
        sSQL = sSQL + " Vta.id_usuario,Vta.AutorizoCliente "
        sSQL = sSQL + " From Facturas Vta   "
        sSQL = sSQL + " inner join  Clientes C on C.id_cliente=Vta.id_cliente "
        sSQL = sSQL + " Left Join   RecepcionMaquinaria Ser on Ser.Movimiento =Vta.MovimientoTaller "
        sSQL = sSQL + " Where Vta.Id_Empresa = @Id_Empresa AND Vta.TipoDocto = 'REFACTURA'"


        ' This branch ignores both the status combo and the date range, so every CAPTURA document
        ' that passes the other filters is listed. If either checkbox is set, its added Estatus
        ' condition contradicts CAPTURA, and this branch returns no rows.
        sSQL = sSQL + " And Vta.Estatus       = 'CAPTURA'"

        ' Reuses @TipoCredito, which was added in the first branch under this same condition.
        If Trim(CboTipoCreditoConsulta.Text) <> "TODOS" And Trim(CboTipoCreditoConsulta.Text) <> "TODAS" And Trim(CboTipoCreditoConsulta.Text) <> "" Then
            sSQL = sSQL + " And Vta.TipoCredito   = @TipoCredito"
        End If

        If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
            ' Reuses @Vendedor; the condition must stay the same as in the first branch.
            sSQL = sSQL + " And Vta.id_vendedor     = @Vendedor"
        End If

        If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
            sSQL = sSQL + " And Vta.c_Moneda     = @Moneda"
        End If

        If TxtClienteConsulta.Text.Trim.Length > 0 Then
            sSQL = sSQL + " And Vta.id_cliente     = @Cliente"
        End If

        ' Reuses @Sucursal, which exists only when the first branch added it under this same test.
        If CboSucursalConsulta.SelectedValue <> 0 Then
            sSQL = sSQL + " And Vta.Id_sucursal   = @Sucursal"
        End If

        If chkFactPendTimbrar.Checked = True Then
            sSQL = sSQL & " AND  coalesce((select cfdi_uuid  from CLI_EdoCta where cve_documento = Vta.movimiento + Vta.id_cliente ),'') =''"
            sSQL = sSQL & " AND Vta.Estatus='ACTUALIZAD'"
        Else
            If chk_Fact_SinAcuse.Checked = True Then
                sSQL = sSQL & " AND coalesce((select cfdi_canc_acuse from CLI_EdoCta where cve_documento = Vta.movimiento + Vta.id_cliente ),'')  =''"
                sSQL = sSQL & " AND Vta.Estatus='CANCELADO'"
            End If

        End If

        If Len(Trim(CboTipoServicio.Text)) > 0 And Trim(CboTipoServicio.Text) <> "TODOS" Then
            ' Reuses @TipoServicio from the first branch. The Order By closing the derived table
            ' sorts by document type, date, branch, status and client.
            sSQL = sSQL & " and ser.TipoServicio= @TipoServicio  "
        End If

        'Fin Bloque de captura de pedidos-ventas

        sSQL = sSQL + ") Xa   Order By Xa.TipoDocto,Xa.Fecha Asc,Xa.ID_SUCURSAL,Xa.ESTATUS,  Xa.id_Cliente Asc "
        Return sSQL

    End Function

#End Region

#Region "Grid"

    ''' <summary>
    ''' Clears the grid, runs the query from EstableceSql and adds one row per record. Each row is
    ''' coloured by status and service type, and the form title shows the row count. ExecuteReader
    ''' needs Glb_cnnServer to be already open. Any runtime error jumps to ErrorGrid, which reports
    ''' it in a message box.
    ''' </summary>
    Public Sub RellenaGrid()

        On Error GoTo ErrorGrid
        Dim sSQL As String = ""

        Dim Cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("", Glb_cnnServer)
        sSQL = EstableceSql(Cmd)
        Cmd.CommandText = sSQL

        Dim Dr As SqlClient.SqlDataReader

        Dim Reg As Integer = 0

        Dim EstatusPedVta, AutorizadoRecep, EstatusF, cfdi_canc_acuse As String

        EstatusF = ""

        EstatusPedVta = ""
        AutorizadoRecep = ""
        cfdi_canc_acuse = ""

        Me.Cursor = Cursors.WaitCursor

        Grid.Rows.Clear()

        Barra.Value = 0

        ' The reader keeps the shared connection busy until it is closed, so both the normal path
        ' and the error path close it.
        Dr = Cmd.ExecuteReader

        If Dr.HasRows = True Then

            While Dr.Read

                Barra.Value = Reg

                ' EstatusF holds the document's own CFDI UUID, shown in the grid next to its
                ' status.
                EstatusF = Trim(Dr("cfdi_uuid"))
                cfdi_canc_acuse = Trim(Dr("cfdi_canc_acuse"))

                ' The query returns only REFACTURA rows, so this block runs for every record.
                ' Every path inside it sets EstatusPedVta and AutorizadoRecep, so no value carries
                ' over from the previous row.
                If Trim(Dr("TipoDocto")) = "REFACTURA" Then

                    If Trim(Dr("Estatus")).ToUpper = "CAPTURA" Then
                        EstatusPedVta = Trim(Dr("Accion"))
                        AutorizadoRecep = Trim(Dr("Autorizado"))
                        cfdi_canc_acuse = "" 'por si toma lo del cfdi_canc_acuse pq esta cancelado.
                    ElseIf Trim(Dr("Estatus")) = "ACTUALIZAD" Then
                        AutorizadoRecep = Trim(Dr("Autorizado"))
                        EstatusPedVta = Trim(Dr("Accion"))
                    Else
                        EstatusPedVta = ""
                        AutorizadoRecep = ""
                    End If

                End If

                ' Values are added by position, 32 of them, so their order must match the grid's
                ' column order exactly. Amounts get two decimals; for example 1234.5 shows as
                ' 1,234.50 under a culture that groups with commas.
                Grid.Rows.Add(Trim(EstatusPedVta), AutorizadoRecep, Trim(Dr("TipoDocto")), Trim(Dr("id_sucursal")),
                              Trim(Dr("TipoServicio")), Trim(Dr("MovimientoTaller")), Trim(Dr("Caso")), Trim(Dr("movimiento")),
                              Trim(EstatusF), Trim(Dr("Estatus")), Trim(cfdi_canc_acuse), Format(Dr("Fecha"), "dd/MM/yyyy"), Trim(Dr("Cotizacion")),
                              Trim(Dr("cfdi_uuid_Fact")), Trim(Dr("cfdi_canc_acuse_Fact")), Trim(Dr("Poliza")),
                              Trim(Dr("CPoliza")), Trim(Dr("Id_Cliente")), Trim(Dr("NombreCliente")), Trim(Dr("Concepto")), Trim(Dr("Renglones")),
                              FormatNumber(Dr("cantidad"), 2), FormatNumber(Dr("SubTotal"), 2), FormatNumber(Dr("impuestoart"), 2),
                              FormatNumber(Dr("descuentoart"), 2), FormatNumber(Dr("neto"), 2), Trim(Dr("Moneda")), Trim(Dr("Tcambio")),
                              Trim(Dr("TipoCredito")), Format(Dr("Fum"), "dd/MM/yyyy HH:mm:ss"), Trim(Dr("id_Usuario")), Trim(Dr("RFC")))

                ' Row colours by status: CAPTURA light grey, ACTUALIZAD and NORMAL light yellow,
                ' CANCELADO and REVOCADO maroon on white, ELIMINADO black on white. Any other
                ' status keeps the grid's default style.
                If Trim(Dr("Estatus")).ToString.ToUpper = "CAPTURA" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGray
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                ElseIf Trim(Dr("Estatus")).ToString.ToUpper = "ACTUALIZAD" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                ElseIf Trim(Dr("Estatus")).ToString.ToUpper = "NORMAL" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                ElseIf Trim(Dr("Estatus")).ToString.ToUpper = "CANCELADO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Maroon
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                ElseIf Trim(Dr("Estatus")).ToString.ToUpper = "ELIMINADO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Black
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                ElseIf Trim(Dr("Estatus")).ToString.ToUpper = "REVOCADO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Maroon
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                End If


                ' Cell styles set here override the row's background colour for the two service
                ' columns only.
                If Trim(Dr("TipoServicio")).ToString.ToUpper = "FACTURABLE" Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoServicio").Style.BackColor = Color.LightGreen
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColServicio").Style.BackColor = Color.LightGreen
                ElseIf Trim(Dr("TipoServicio")).ToString.ToUpper = "GARANTIA" Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoServicio").Style.BackColor = Color.LightSalmon
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColServicio").Style.BackColor = Color.LightSalmon
                End If

                ' The document-type cell is always white with dark blue text, whatever colour the
                ' row has.
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = Color.White
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = Color.DarkBlue

                Reg = Reg + 1

                ' The total is not known in advance, so Maximum is raised first to keep Value
                ' within range. For example, after the first row Maximum and Value are both 1, and
                ' after the second both are 2.
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1

            End While

        End If

        Me.Cursor = Cursors.Default
        ' For example, 5 records give the title "<product> (5) Documentos Encontrados". With no
        ' records the grid stays empty and the count is 0.
        Me.Text = My.Application.Info.ProductName & " (" & Reg & ") Documentos Encontrados "

        Dr.Close()
        Dr = Nothing

        Exit Sub

ErrorGrid:
        Me.Cursor = Cursors.Default
        ' Dr is still Nothing if the error happened before ExecuteReader, so the check avoids
        ' calling Close on Nothing.
        If Dr IsNot Nothing AndAlso Not Dr.IsClosed Then Dr.Close()
        Dr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")

    End Sub

#End Region

#Region "Exportar Grid a Excel"

    ''' <summary>
    ''' Asks for confirmation, then hands the grid to Exporta_a_Excel, which receives exactly the
    ''' rows the current filters produced.
    ''' </summary>
    Private Sub BtnExporta_a_Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExporta_a_Excel.Click


        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If


    End Sub

#End Region

#Region "Salir"

    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

#End Region

#Region "Botones USAN TODOS ESTOS BOTONES "

#Region "Nuevo"

    ''' <summary>
    ''' Sets the shared mode flag to 1, then switches the buttons and controls into edit state. It
    ''' resets the fields and tabs before moving focus to the date picker.
    ''' </summary>
    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click

        AccionPedidoVenta = 1

        DesActivaAcciones()

        ActivaOpciones()
        ActivaControles()

        Reset()
        ResetTABS()

        DpFecha.Focus()

        Me.Text = My.Application.Info.ProductName & " ( Nuevo DOCUMENTO )"

    End Sub

#End Region

#Region "Modificar"

    ''' <summary>
    ''' Opens the selected document for editing, but only when its status, read fresh from the
    ''' database, is CAPTURA. The mode flag is set to 2 and Reset runs before that check, so both
    ''' happen even when the edit is refused.
    ''' </summary>
    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click

        If Grid.Rows.Count < 1 Then MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida") : Exit Sub

        AccionPedidoVenta = 2

        Reset()

        ' The key is the movement followed directly by the client id, the same joining used for
        ' the CLI_EdoCta lookups. For example, movement "A100" and client "C7" give "A100C7".
        Cve_DoctoReFact = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString) & Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCliente").Value.ToString)
        MovimientoRefact = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString)


        Dim Arr() As String

        ' The status is taken from element 1 of the array DameEstatusPedidoVenta returns, not from
        ' the grid, which may be out of date.
        Arr = DameEstatusPedidoVenta(MovimientoRefact)
        EstatusPedidoVenta = Arr(1)
        Arr(3).ToString.Trim()

        If UCase(Trim(EstatusPedidoVenta)) <> "CAPTURA" Then MsgBox("El Documento Seleccionado : " & Trim(MovimientoRefact) & " No Presenta un Estatus de Captura, no es Posible Modificarlo", MsgBoxStyle.Critical, "Estatus Incorrecto") : Exit Sub

        ' TraerDatosPedidoVenta returning False means the key was not found. On success the
        ' controls are enabled in the same order as for a new document, without a second Reset.
        If TraerDatosPedidoVenta(Cve_DoctoReFact) = False Then
            MsgBox("El Documento Seleccionado No Se Localizo, Refresca Datos e Intenta de Nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado") : Exit Sub
        Else
            DesActivaAcciones()
            ActivaOpciones()
            ActivaControles()
            ResetTABS()
            Me.Text = My.Application.Info.ProductName & " ( Modificar Documento )"
        End If

    End Sub

#End Region

#End Region

End Class
