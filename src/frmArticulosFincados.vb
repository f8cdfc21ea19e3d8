''' <summary>
''' Lists the pending commitments of one article in one company and branch. It shows sales orders in
''' COLOCADO or BACKORDER status and accepted SOLTRA inventory movements, combined and sorted oldest
''' first. The article, company, branch, source table and movement are read from text boxes on the
''' form, so the caller fills them before showing the form or pressing Refrescar. Load formats the
''' grid and fills it only if an article is already set. Closing clears the grid, and Limpiar also
''' blanks the article globals in NetVariables.
''' </summary>
Public Class frmArticulosFincados
    Shared sCveSucursal As String
    Shared sCveEmpresa As String
    ''' <summary>
    ''' The grid is emptied on close so it starts blank if this instance is shown again.
    ''' </summary>
    Private Sub frmSelArticuloServTaller_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Call Grid.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Other code that reads NetVariables.Glb_Articulo or Glb_NombreArticulo sees empty values once
    ''' this runs.
    ''' </summary>
    Sub Limpiar()
        NetVariables.Glb_Articulo = ""
        NetVariables.Glb_NombreArticulo = ""
        Me.txtNombreArticulo.Text = ""
        Me.TxtArticulo.Text = ""
        Grid.Rows.Clear()
    End Sub
    Private Sub frmArticulosFincados_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call FormateaGrid()
        ' Without an article code the grid stays empty until Refrescar runs the same query.
        If TxtArticulo.Text.Trim.Length > 0 Then
            RellenaGrid()
        End If
    End Sub

    Private Sub frmArticulosFincados_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        On Error Resume Next
        ' Keeps the grid 40 pixels shorter than the height left beside FrameOpciones. Any error
        ' raised while resizing is ignored.
        Grid.Height = Me.Height - FrameOpciones.Height - 40
    End Sub
    Private Sub FormateaGrid()
        ' Only the first column, Tipo, is centered. The other columns keep their designer
        ' alignment.
        Grid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
    End Sub
    Private Sub RellenaGrid()

        ' Starts at 0 and is the index of the row just added, because the grid is cleared first.
        ' It ends as the row count.
        Dim loopCounter As Int32

        Dim cmdSql As String
        ' The three selects are wrapped in the derived table x so that one ORDER BY on fecha sorts
        ' all rows. UNION ALL pairs columns by position, so all three lists must keep the same
        ' count and order.
        cmdSql = "Select * from ("
        cmdSql = cmdSql & "  Select f.tipodocto AS TIPO, f.MOVIMIENTO,f.fecha,F.estatus ,f.concepto,d.cantidad,f.id_usuario     "

        cmdSql = cmdSql & " From facturas f "
        cmdSql = cmdSql & " inner join facturasdet d on f.movimiento=d.movimiento "
        cmdSql = cmdSql & " where  f.tipodocto='PEDIDO_VTA' and f.estatus = 'COLOCADO' and d.articulo =@Articulo"
        cmdSql = cmdSql & " and   d.id_empresa1=@Empresa"
        cmdSql = cmdSql & " and   f.id_sucursal=@Sucursal"
        ' When the caller's source table is FACTURASDET with a movement, both sales-order branches
        ' leave out that movement. For example, "facturasdet " matches after Trim and UCase.
        If UCase(Trim(txtTabla.Text)) = "FACTURASDET" And Len(Trim(txtMovimiento.Text)) > 0 Then
            cmdSql = cmdSql & " and   f.Movimiento<>@Movimiento"
        End If

        ' UNION ALL keeps duplicate rows, so two detail lines with identical column values for the
        ' same movement each show.
        cmdSql = cmdSql & " UNION ALL "

        cmdSql = cmdSql & "  Select f.tipodocto AS TIPO, f.MOVIMIENTO,f.fecha,F.estatus ,f.concepto,d.cantidad,f.id_usuario     "

        cmdSql = cmdSql & " From facturas f "
        cmdSql = cmdSql & " inner join facturasdet d on f.movimiento=d.movimiento "
        cmdSql = cmdSql & " where  f.tipodocto='PEDIDO_VTA' and f.estatus = 'BACKORDER' and d.articulo =@Articulo"
        cmdSql = cmdSql & " and   d.id_empresa1=@Empresa"
        cmdSql = cmdSql & " and   f.id_sucursal=@Sucursal"
        If UCase(Trim(txtTabla.Text)) = "FACTURASDET" And Len(Trim(txtMovimiento.Text)) > 0 Then
            cmdSql = cmdSql & " and   f.Movimiento<>@Movimiento"
        End If
        cmdSql = cmdSql & " UNION ALL "

        cmdSql = cmdSql & " Select M.Tipo as tipo , M.movimiento as Movimiento,M.fecha,"
        cmdSql = cmdSql & " M.estatus ,M.coment1 Concepto,D.cantidad as cantidad,M.id_usuario  "
        cmdSql = cmdSql & " From MovtosInvent M"
        cmdSql = cmdSql & " INNER JOIN MovtosInventDet D on M.Movimiento =D.movimiento "
        ' In this branch the company filter is on the header M, while the sales branches filter on
        ' detail d.id_empresa1.
        cmdSql = cmdSql & " where  M.tipo ='SOLTRA' AND m.estatus ='ACEPTADO'and d.articulo =@Articulo"
        cmdSql = cmdSql & " and   M.id_empresa=@Empresa"
        cmdSql = cmdSql & " and   M.id_sucursal=@Sucursal"
        ' Only MOVTOSINVENTDET excludes the movement from this branch.
        If UCase(Trim(txtTabla.Text)) = "MOVTOSINVENTDET" And Len(Trim(txtMovimiento.Text)) > 0 Then
            cmdSql = cmdSql & " and   M.Movimiento<>@Movimiento"
        End If


        cmdSql = cmdSql & " ) x Order By x.fecha Asc"

        Grid.Rows.Clear()
        Me.Cursor = Cursors.WaitCursor
        Call Grid.Rows.Clear()
        Dim cmd = New SqlClient.SqlCommand(cmdSql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Articulo", Trim(TxtArticulo.Text))
        cmd.Parameters.AddWithValue("@Empresa", Trim(Me.txtEmpresaExistencia.Text))
        cmd.Parameters.AddWithValue("@Sucursal", Trim(Me.txt_Id_Sucursal.Text))
        ' @Movimiento is always added, whether or not any branch refers to it.
        cmd.Parameters.AddWithValue("@Movimiento", Trim(txtMovimiento.Text))
        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader()
        Try
        If dr.HasRows Then
            Me.Cursor = Cursors.WaitCursor
            Do While dr.Read = True
                ' The values must follow the grid's column order. Each one goes through Trim, so a
                ' NULL column would fail the string conversion.
                Call Grid.Rows.Add(Trim(dr.Item("Tipo")), _
                                       Trim(dr.Item("Movimiento")), _
                                       Trim(dr.Item("Fecha")), _
                                       Trim(dr.Item("Estatus")), _
                                       Trim(dr.Item("Concepto")), _
                                       Trim(dr.Item("Cantidad")), _
                                       Trim(dr.Item("Id_Usuario")))

                ' None of the queried statuses is ACTIVO, so every listed row is shaded light
                ' blue.
                If Trim(dr.Item("Estatus")) <> "ACTIVO" Then
                    Grid.Rows.Item(loopCounter).DefaultCellStyle.BackColor = Color.LightBlue

                End If

                loopCounter = loopCounter + 1
            Loop
        End If
        ' For example, three rows give the caption "3 Articulos Encontrados", and no rows give "0
        ' Articulos Encontrados".
        Text = CStr(loopCounter) & " Articulos Encontrados"
        Finally
        ' Closing the reader here frees the shared connection for its next command, even if
        ' filling a row failed.
        Me.Cursor = Cursors.Default
        dr.Close()
        End Try
        dr = Nothing
        Grid.Focus()
    End Sub

    Private Sub cmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Reset()
        ' Cancelling also clears the global article selection, while Salir closes and leaves it as
        ' it was.
        Call Limpiar()
        Me.Close()
    End Sub

    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

End Class
