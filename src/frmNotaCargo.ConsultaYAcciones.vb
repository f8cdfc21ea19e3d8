' Lists a customer's charge-note documents ('NCARGO') in a grid and starts the new, modify and
' view actions on the selected row. EstableceSql builds the query text from the filter controls,
' and AgregaParametros adds the matching parameters to the command. Both test the same control
' conditions, so an @ name appears in the SQL only when its value is also added. RellenaGrid runs
' the query on the shared Glb_cnnServer connection, fills and colours the grid, and puts the row
' count in the form title. The button handlers read the selected row's document key into DoctoNCA
' and set AccionPedidoVenta to 1, 2 or 3 before loading the editor state.
Partial Public Class frmNotaCargo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The query is a UNION ALL wrapped in a derived table so that one ORDER BY sorts both
    ''' branches. The first branch returns every status except CAPTURA and honours the status combo
    ''' and the date range. The second branch returns only CAPTURA drafts and has neither a status
    ''' nor a date filter, so drafts appear whatever dates or status are chosen. Picking CAPTURA in
    ''' the status combo therefore empties the first branch and leaves only the drafts.
    ''' </summary>
    Private Function EstableceSql() As String
        Dim Sql As String
        Sql = " Select  * From "
        Sql = Sql & " ( Select  "
        Sql = Sql & " Coalesce(Doc.TempAccion,'') as Accion,Coalesce(Doc.TempAutorizado,'') as Autorizado,doc.id_Sucursal,cve_documento,Doc.Fecha,Doc.tipodoc as Tipo,Doc.sEstatus AS ESTATUS,Doc.Referencia, "
        Sql = Sql & " doc.serie,doc.numero as Folio ,Doc.Id_Cliente,C.NOMBRE as NombreCliente,C.RFC,doc.id_vendedor,"
        Sql = Sql & " Concepto, doc.moneda, doc.tcambio, doc.importe, doc.iva, doc.total, doc.saldodocto,coalesce(cfdi_uuid,'') as cfdi_uuid,coalesce(cfdi_canc_acuse,'') as cfdi_canc_acuse,"
        Sql = Sql & " Coalesce(Doc.Poliza,'') as Poliza,Coalesce(Doc.PolizaCancelacion,'') as PolizaCancelacion, "
        Sql = Sql & " Doc.fum, Doc.id_usuario, "

        ' These correlated subqueries re-read cancellation data from CLI_EdoCta by document key,
        ' and each falls back to '' when nothing is found.
        Sql = Sql & " coalesce((select c_ClaveCancelacion  from CLI_EdoCta d where d.id_empresa=@Empresa and d.cve_documento = Doc.cve_documento ),'') as c_ClaveCancelacion,"
        Sql = Sql & " coalesce((select RazonCancelacion  from CLI_EdoCta d where d.id_empresa=@Empresa and d.cve_documento = Doc.cve_documento ),'') as RazonCancelacion,"
        ' Takes the UUID of a related CFDI whose relation type is '04' and whose related key is
        ' this document. It yields '' when there is none.
        Sql = Sql & " Coalesce((select uuid  from CLI_CFDI_Relacionados where c_TipoRelacion ='04' and Cve_Documento_Rel = Doc.cve_documento ),'') as UUID_RelCANC "

        Sql = Sql & " From CLI_EdoCta Doc   "
        Sql = Sql & " inner join  Clientes C on C.id_cliente=Doc.id_cliente "
        Sql = Sql & " Where Doc.Id_Empresa =@Empresa AND Doc.CveTipoDocto = 'NCARGO'"
        If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
            Sql = Sql & " And Doc.sEstatus       = @Estatus"
        End If
        Sql = Sql & " And Doc.sEstatus       <> 'CAPTURA'"

        If Not (CboVendedorConsulta.Text.Trim.ToUpper = "TODOS") Then
            Sql = Sql & " And Doc.id_vendedor     = @Vendedor"
        End If

        If Not (cboMonedaConsulta.Text.Trim.ToUpper = "TODOS") And Not (cboMonedaConsulta.Text.Trim.ToUpper = "TODAS") And Not (cboMonedaConsulta.Text.Trim = "") Then
            Sql = Sql & " And Doc.c_Moneda     = @Moneda"
        End If

        If Not (TxtClienteConsulta.Text.Trim.Length = 0) Then
            Sql = Sql & " And Doc.id_cliente     = @Cliente"
        End If

        ' A branch value of 0 means all branches.
        If Not (CboSucursalConsulta.SelectedValue = 0) Then
            Sql = Sql & " And Doc.Id_sucursal   = @Sucursal"
        End If

        ' The two checkboxes replace the date range. A checked pending-stamp box keeps only
        ' ACTUALIZAD rows that have no cfdi_uuid. Otherwise, a checked cancel-receipt box keeps
        ' only CANCELADO rows that have no cancellation receipt. If both boxes are checked, the
        ' first one wins.
        If chkFactPendTimbrar.Checked = True Then
            Sql = Sql & " AND  coalesce((select cfdi_uuid  from CLI_EdoCta where cve_documento = Doc.cve_documento ),'') =''"
            Sql = Sql & " AND Doc.sEstatus='ACTUALIZAD'"
        ElseIf chk_Fact_SinAcuse.Checked = True Then
            Sql = Sql & " AND coalesce((select cfdi_canc_acuse from CLI_EdoCta where cve_documento =  Doc.cve_documento ),'')  =''"
            Sql = Sql & " AND Doc.sEstatus='CANCELADO'"
        Else
            Sql = Sql & " And Doc.Fecha >= @FechaIni"
            Sql = Sql & " And Doc.Fecha <= @FechaFin"
        End If

        ' The draft branch repeats the column list in the same order, because UNION ALL matches
        ' columns by position.
        Sql = Sql & " union all "
        Sql = Sql & " Select Coalesce(Doc.TempAccion,'') as Accion,Coalesce(Doc.TempAutorizado,'') as Autorizado,doc.id_Sucursal,cve_documento,Doc.Fecha,Doc.tipodoc as Tipo,Doc.sEstatus AS ESTATUS,Doc.Referencia, "
        Sql = Sql & " doc.serie,doc.numero as Folio ,Doc.Id_Cliente,C.NOMBRE as NombreCliente,C.RFC,doc.id_vendedor,"
        Sql = Sql & " Concepto, doc.moneda, doc.tcambio, doc.importe, doc.iva, doc.total, doc.saldodocto,coalesce(cfdi_uuid,'') as cfdi_uuid,coalesce(cfdi_canc_acuse,'') as cfdi_canc_acuse,"
        Sql = Sql & " Coalesce(Doc.Poliza,'') as Poliza,Coalesce(Doc.PolizaCancelacion,'') as PolizaCancelacion, "
        Sql = Sql & " Doc.fum, Doc.id_usuario, "

        Sql = Sql & " coalesce((select c_ClaveCancelacion  from CLI_EdoCta d where d.id_empresa=@Empresa and d.cve_documento = Doc.cve_documento ),'') as c_ClaveCancelacion,"
        Sql = Sql & " coalesce((select RazonCancelacion  from CLI_EdoCta d where d.id_empresa=@Empresa and d.cve_documento = Doc.cve_documento ),'') as RazonCancelacion,"
        Sql = Sql & " Coalesce((select uuid  from CLI_CFDI_Relacionados where c_TipoRelacion ='04' and Cve_Documento_Rel = Doc.cve_documento ),'') as UUID_RelCANC "

        Sql = Sql & " From CLI_EdoCta Doc   "
        Sql = Sql & " inner join  Clientes C on C.id_cliente=Doc.id_cliente "
        Sql = Sql & " Where Doc.Id_Empresa =@Empresa AND Doc.CveTipoDocto = 'NCARGO'"
        Sql = Sql & " And Doc.sEstatus       = 'CAPTURA'"

        If Not (CboVendedorConsulta.Text.Trim.ToUpper = "TODOS") Then
            Sql = Sql & " And Doc.id_vendedor     = @Vendedor"
        End If

        If Not (cboMonedaConsulta.Text.Trim.ToUpper = "TODOS") And Not (cboMonedaConsulta.Text.Trim.ToUpper = "TODAS") And Not (cboMonedaConsulta.Text.Trim = "") Then
            Sql = Sql & " And Doc.c_Moneda     = @Moneda"
        End If

        If Not (TxtClienteConsulta.Text.Trim.Length = 0) Then
            Sql = Sql & " And Doc.id_cliente     = @Cliente"
        End If

        If Not (CboSucursalConsulta.SelectedValue = 0) Then
            Sql = Sql & " And Doc.Id_sucursal   = @Sucursal"
        End If

        ' The same checkbox conditions are added here, but they require a status other than
        ' CAPTURA. When either box is checked, this branch therefore returns no rows.
        If chkFactPendTimbrar.Checked = True Then
            Sql = Sql & " AND  coalesce((select cfdi_uuid  from CLI_EdoCta where cve_documento = Doc.Cve_Documento ),'') =''"
            Sql = Sql & " AND Doc.sEstatus='ACTUALIZAD'"
        ElseIf chk_Fact_SinAcuse.Checked = True Then
            Sql = Sql & " AND coalesce((select cfdi_canc_acuse from CLI_EdoCta where cve_documento = Doc.Cve_Documento ),'')  =''"
            Sql = Sql & " AND Doc.sEstatus='CANCELADO'"
        End If

        ' Sorts by document type, then date, branch, status and customer.
        Sql = Sql & ") Xa   Order By Xa.Tipo,Xa.Fecha Asc,Xa.ID_SUCURSAL,Xa.ESTATUS,  Xa.id_Cliente Asc "
        Return Sql
    End Function

    Private Sub AgregaParametros(ByVal Cmd As SqlClient.SqlCommand)
        Cmd.Parameters.AddWithValue("@Empresa", Glb_Id_Empresa.Trim)
        If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
            Cmd.Parameters.AddWithValue("@Estatus", Trim(CboEstatusConsulta.Text))
        End If
        If Not (CboVendedorConsulta.Text.Trim.ToUpper = "TODOS") Then
            Cmd.Parameters.AddWithValue("@Vendedor", CboVendedorConsulta.SelectedValue.ToString.Trim)
        End If
        If Not (cboMonedaConsulta.Text.Trim.ToUpper = "TODOS") And Not (cboMonedaConsulta.Text.Trim.ToUpper = "TODAS") And Not (cboMonedaConsulta.Text.Trim = "") Then
            Cmd.Parameters.AddWithValue("@Moneda", Convert.ToString(cboMonedaConsulta.SelectedValue))
        End If
        If Not (TxtClienteConsulta.Text.Trim.Length = 0) Then
            Cmd.Parameters.AddWithValue("@Cliente", TxtClienteConsulta.Text.Trim)
        End If
        If Not (CboSucursalConsulta.SelectedValue = 0) Then
            Cmd.Parameters.AddWithValue("@Sucursal", CboSucursalConsulta.Text.Trim)
        End If
        If Not (chkFactPendTimbrar.Checked = True) And Not (chk_Fact_SinAcuse.Checked = True) Then
            ' Sends the dates as text that spans whole days. A selected day D becomes 'D 00:00:00'
            ' through 'D 23:59:59', so rows timed late on the end day are still included.
            Cmd.Parameters.AddWithValue("@FechaIni", Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00")
            Cmd.Parameters.AddWithValue("@FechaFin", Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59")
        End If
    End Sub

    ''' <summary>
    ''' Any runtime error jumps to L0, which restores the cursor, closes the reader if it is still
    ''' open and shows the error text. Rows already added before the error stay in the grid.
    ''' </summary>
    Public Sub RellenaGrid()
        On Error GoTo L0
        Dim Sql As String = ""

        Sql = EstableceSql()

        Dim Cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Call AgregaParametros(Cmd)
        Dim dtr As SqlClient.SqlDataReader = Cmd.ExecuteReader
        Dim Cont As Integer = 0
        Dim TmpAccion As String
        Dim TmpAutorizado As String
        Dim cfdi_uuid As String = ""
        Dim cfdi_canc_acuse As String = ""

        Me.Cursor = Cursors.WaitCursor
        ' The grid is cleared only after the query has executed, so a failing query leaves the
        ' previous results visible.
        Grid.Rows.Clear()
        TmpAccion = ""
        TmpAutorizado = ""
        cfdi_uuid = ""
        cfdi_canc_acuse = ""

        Barra.Value = 0
        If (dtr.HasRows) Then
            Do While dtr.Read()
                Barra.Value = Cont
                TmpAutorizado = Trim(dtr.Item("Autorizado"))
                TmpAccion = Trim(dtr.Item("Accion"))
                cfdi_uuid = Trim(dtr.Item("cfdi_uuid"))
                cfdi_canc_acuse = Trim(dtr.Item("cfdi_canc_acuse"))
                ' The array order must match the grid's column order: 27 values, from action and
                ' authorisation to the related cancellation UUID. Money columns are formatted with
                ' two decimals, and dates are formatted as text.
                Grid.Rows.Add({Trim(TmpAccion), TmpAutorizado, Trim(dtr.Item("id_sucursal")), Trim(dtr.Item("cve_documento")), Trim(dtr.Item("Tipo")), Trim(cfdi_uuid), Trim(dtr.Item("Estatus")), Trim(cfdi_canc_acuse), Format(dtr.Item("Fecha"), "dd/MM/yyyy"), Trim(dtr.Item("Serie")), Trim(dtr.Item("Folio")), Trim(dtr.Item("Poliza")), Trim(dtr.Item("PolizaCancelacion")), Trim(dtr.Item("Id_Cliente")), Trim(dtr.Item("NombreCliente")), Trim(dtr.Item("Concepto")), FormatNumber(dtr.Item("importe"), 2), FormatNumber(dtr.Item("iva"), 2), FormatNumber(dtr.Item("total"), 2), FormatNumber(dtr.Item("saldodocto"), 2), Trim(dtr.Item("Moneda")), Trim(dtr.Item("Tcambio")), Format(dtr.Item("Fum"), "dd/MM/yyyy HH:mm:ss"), Trim(dtr.Item("id_Usuario")), Trim(dtr.Item("RFC")), Trim(dtr.Item("c_ClaveCancelacion")), Trim(dtr.Item("UUID_RelCANC"))})

                ' Row colour depends on status. CAPTURA rows are light grey, ACTUALIZAD and NORMAL
                ' rows are light yellow, and CANCELADO and ELIMINADO rows are black with white
                ' text. Any other status keeps the grid's default colours.
                If Trim(dtr.Item("Estatus")).ToString.ToUpper = "CAPTURA" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGray
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                ElseIf Trim(dtr.Item("Estatus")).ToString.ToUpper = "ACTUALIZAD" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                ElseIf Trim(dtr.Item("Estatus")).ToString.ToUpper = "NORMAL" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                ElseIf Trim(dtr.Item("Estatus")).ToString.ToUpper = "CANCELADO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Black
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                ElseIf UCase(Trim(dtr.Item("Estatus"))) = "ELIMINADO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Black
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                End If

                ' Rows of type 'NOTA CARGO' get the type, series and folio cells marked in yellow
                ' with dark blue text, and every other type gets sea green. These cells are looked
                ' up by column name, so renaming a column breaks this code.
                If Trim(dtr.Item("Tipo")) = "NOTA CARGO" Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColSerie").Style.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColFolio").Style.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = Color.DarkBlue
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColSerie").Style.ForeColor = Color.DarkBlue
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColFolio").Style.ForeColor = Color.DarkBlue
                Else
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = Color.LightSeaGreen
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColSerie").Style.BackColor = Color.LightSeaGreen
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColFolio").Style.BackColor = Color.LightSeaGreen
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = Color.Black
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColSerie").Style.ForeColor = Color.Black
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColFolio").Style.ForeColor = Color.Black
                End If
                Cont = Cont + 1
                ' The total row count is not known in advance, so the maximum is raised before the
                ' value each time. Setting the value above the maximum would throw. With three
                ' rows the pairs run 1/1, 2/2, 3/3, so the bar is full after each row.
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
            Loop
        End If
        Me.Cursor = Cursors.Default
        ' Cont counts only the rows that were read, so an empty result shows (0).
        Me.Text = My.Application.Info.ProductName & " (" & Cont & ") Documentos Encontrados "
        dtr.Close()
        dtr = Nothing
        Exit Sub
L0:
        Me.Cursor = Cursors.Default
        If dtr IsNot Nothing AndAlso Not dtr.IsClosed Then dtr.Close()
        dtr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
    End Sub


    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        ' Exports only what is currently shown in the grid, and only after the user confirms.
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Call Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub


    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' AccionPedidoVenta 1 is new-document mode. Reset and ResetTABS clear the editor before the
    ''' date field receives focus.
    ''' </summary>
    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        AccionPedidoVenta = 1
        Call DesActivaAcciones()
        Call ActivaOpciones()
        Call ActivaControles()
        Call Reset()
        Call ResetTABS()
        DpFecha.Focus()
        Me.Text = My.Application.Info.ProductName & " ( Nuevo DOCUMENTO )"
    End Sub
    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        Dim TempAutorizado As String
        ' Guards against an empty grid. The selected row is taken from CurrentCell, not from a
        ' selection check.
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        ' Mode 2 is modify. The form is reset before the status checks, so a rejected edit still
        ' leaves the editor cleared.
        AccionPedidoVenta = 2
        Call Reset()
        DoctoNCA = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString)

        Dim VecDatos As String()
        ' The key is re-read from the database instead of trusting the grid. Element 1 holds the
        ' status and element 3 holds the authorisation flag.
        VecDatos = DameEstatusCLI_EdoCta(DoctoNCA)
        EstatusPedidoVenta = VecDatos(1)

        TempAutorizado = VecDatos(3).ToString.Trim

        ' Only drafts can be edited. Any other status stops the action here, and only a CAPTURA
        ' document reaches the authorisation test.
        If UCase(Trim(EstatusPedidoVenta)) <> "CAPTURA" Then
            MsgBox("El Documento Seleccionado : " & Trim(DoctoNCA) & " No Presenta un Estatus de Captura, no es Posible Modificarlo", MsgBoxStyle.Critical, "Estatus Incorrecto")
            Exit Sub
        End If

        ' A flag of '1' blocks editing of the draft. Any other value, including blank, allows it.
        If TempAutorizado.ToString.Trim = "1" Then
            MsgBox("El Documento Seleccionado : " & Trim(DoctoNCA) & " ya fue autorizado por el Cliente, no es Posible Modificarlo", MsgBoxStyle.Critical, "Estatus Incorrecto")
            Exit Sub
        End If

        ' TraerDatosDocto returns False when the document cannot be loaded. In that case no
        ' controls are activated and the user is asked to refresh.
        If TraerDatosDocto(DoctoNCA) Then
            Call DesActivaAcciones()
            Call ActivaOpciones()
            Call ActivaControles()
            Call ResetTABS()
            Me.Text = My.Application.Info.ProductName & " ( Modificar Documento )"
        Else
            MsgBox("El Documento Seleccionado No Se Localizo, Refresca Datos e Intenta de Nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
        End If
    End Sub
    Private Sub cmdConsultar_Click(sender As Object, e As EventArgs) Handles cmdConsultar.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        ' Mode 3 is view-only. Unlike modify, this path skips the status checks and calls
        ' DesActivaControles instead of ActivaControles, so the loaded document cannot be edited.
        AccionPedidoVenta = 3
        DoctoNCA = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString)

        If TraerDatosDocto(DoctoNCA) Then
            Call DesActivaControles()
            Call ActivaOpciones()
            Call DesActivaAcciones()
            Call ResetTABS()
            Me.Text = My.Application.Info.ProductName & " ( Consultando DOCUMENTO )"
        Else
            MsgBox("El DOCUMENTO Seleccionado no se localizo, refresca los datos e intenta de nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
        End If
    End Sub
End Class
