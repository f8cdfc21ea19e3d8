''' <summary>
''' A form that compares projected, collected and applied amounts by branch for a chosen year,
''' month, branch, client and currency. RellenaGrid builds the filters from the combos and the
''' client box, calls CLI_SP_Rpt_CobranzavsProyeccion, binds the first table to Grid and sums its
''' three amount columns into the form-level totals and text boxes. The client box pads numeric
''' codes and looks up the client name when it loses focus. Clicking a seller id in Grid2 loads
''' Grid3 and moves to the third tab. The totals fields are shared with SSTab_SelectedIndexChanged,
''' which writes the figures for the chosen tab back into the text boxes.
''' </summary>
Public Class frmCobranzavsProyeccion
    Dim Periodo1, Periodo2, Periodo3, Periodo4, Periodo5 As String
    ''' <summary>
    ''' Sums of Grid's three amount columns, rebuilt by each RellenaGrid run and shown again
    ''' whenever the first tab is reselected.
    ''' </summary>
    Dim TotCobrado, TotProyectado, TotAplicado As Double
    ''' <summary>
    ''' Set to 0 while the currency combo is filled on load and to 1 once MXN has been selected.
    ''' </summary>
    Dim iMon As Integer
    Dim sSucursal As String = ""
    ''' <summary>
    ''' Branch filter sent to the stored procedure; "0" stands for all branches.
    ''' </summary>
    Dim sId_Sucursal As String = ""
    ''' <summary>
    ''' Client filter sent to the stored procedure; "0" when the client box is blank.
    ''' </summary>
    Dim sCliente As String = ""
    Dim sEjercicio As String = ""
    Dim sPeriodo As String = ""
    Dim Cliente, NombreCliente As String
    ''' <summary>
    ''' TotalPrecio2 and TotalLts2 are the figures shown in txtAplicado and txtCobrado while the
    ''' second tab is selected.
    ''' </summary>
    Dim TotalPzas1, TotalPzas2, TotalPrecio1, TotalPrecio2, TotalLts1, TotalLts2 As Double

    ''' <summary>
    ''' Columns are looked up by name, so each named column must exist in the designer or this
    ''' throws on load.
    ''' </summary>
    Private Sub FormateaGrid()
        ' BackColors
        Grid.Columns("ColProyectado").DefaultCellStyle.BackColor = Color.LightCyan
        Grid.Columns("ColCobrado").DefaultCellStyle.BackColor = Color.LightYellow
        Grid.Columns("ColAplicado").DefaultCellStyle.BackColor = Color.Honeydew
        Grid2.Columns("ColTotalV").DefaultCellStyle.BackColor = Color.LightYellow
        Grid3.Columns("ColTotalC").DefaultCellStyle.BackColor = Color.LightYellow
        ' Alignment
        Grid.Columns("ColSucursal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Grid.Columns("ColProyectado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColCobrado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColAplicado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Tab2 
        Grid2.Columns("ColId_Vendedor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Grid2.Columns("ColVendedor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Grid2.Columns("ColTotalV").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Tab3
        Grid3.Columns("ColSucursal_C").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Grid3.Columns("ColId_Vendedor_C").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Grid3.Columns("ColVendedor_C").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Grid3.Columns("ColId_Cliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Grid3.Columns("ColCliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Grid3.Columns("ColTotalC").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Font
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' The grids are formatted before any data arrives, and the branch and currency combos are
    ''' filled so RellenaGrid has a currency value to send.
    ''' </summary>
    Private Sub frmCobranzavsProyeccion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        VOficina.btnMostrar(cmdRefrescar)
        iMon = 0
        FormateaGrid()

        pubRellenarCboSucursales(CboSucursalConsulta, True, Glb_TipoSucursales_Clientes)
        CatalogosSAT.pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        CboMoneda.SelectedValue = "MXN"
        iMon = 1
        txtAplicado.Text = FormatNumber(0, 2)
        txtCobrado.Text = FormatNumber(0, 2)
        txtProyectado.Text = 0
    End Sub

    Private Sub frmCobranzavsProyeccion_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        ' Any error from a size that yields an invalid height is ignored so resizing never
        ' interrupts the user.
        On Error Resume Next
        ' The tab fills the form less 40 px and Grid fills the tab less the filter frame and a 30
        ' px margin; a 600 px form with a 120 px frame gives a 560 px tab and a 410 px grid.
        SSTab.Height = (Me.Height - 40)
        Grid.Height = (SSTab.Height - FrameConsultas.Height) - 30
    End Sub

    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        Call RellenaGrid()
    End Sub

    Private Sub RellenaGrid()
        ' Any failure, including one from the stored procedure, jumps to L0, which resets the
        ' cursor and bar and shows the error text.
        On Error GoTo L0
        Barra.Minimum = 0
        Barra.Maximum = 100
        ' A blank year defaults to the current year; the query reads the combo text directly, not
        ' sEjercicio.
        If Len(Trim(CboEjercicioConsulta.Text)) = 0 Then
            CboEjercicioConsulta.Text = Now.Year.ToString()
            sEjercicio = CboEjercicioConsulta.Text
        End If
        If Len(Trim(CboMesConsulta.Text)) = 0 Then
            CboMesConsulta.Text = Now.Month.ToString()
            sPeriodo = CboMesConsulta.Text
        End If
        ' A blank branch or the "TODAS" entry becomes "0"; otherwise the combo's value, not its
        ' displayed text, is sent.
        If Len(Trim(CboSucursalConsulta.Text)) = 0 Or Trim(CboSucursalConsulta.Text) = "TODAS" Then
            sId_Sucursal = "0"
        Else
            sId_Sucursal = CboSucursalConsulta.SelectedValue
        End If

        If Len(Trim(txtCliente.Text)) = 0 Then
            sCliente = "0"
        Else
            sCliente = Trim(txtCliente.Text)
        End If

        Dim ds As DataSet
        Barra.Value = 50
        Me.Cursor = Cursors.WaitCursor
        ' The currency code is trimmed and upper-cased before it is passed, after the branch,
        ' client, year and month.
        ds = CLI_SP_Rpt_CobranzavsProyeccion(sId_Sucursal, sCliente, CboEjercicioConsulta.Text, CboMesConsulta.Text, UCase(Trim(CboMoneda.SelectedValue)))
        Dim Reg As Integer = 0
        Barra.Value = 0
        ' Totals are reset before summing so repeated refreshes do not accumulate.
        TotProyectado = 0
        TotCobrado = 0
        TotAplicado = 0
        Grid.DataSource = ds.Tables(0)

        Reg = ds.Tables(0).Rows.Count
        For Each Row As DataGridViewRow In Grid.Rows
            TotProyectado += Row.Cells("ColProyectado").Value
            TotCobrado += Row.Cells("ColCobrado").Value
            TotAplicado += Row.Cells("ColAplicado").Value
        Next
        ' Totals are shown with four decimals; with en-US settings 1234.5 appears as "1,234.5000".
        txtProyectado.Text = FormatNumber(TotProyectado, 4)
        txtCobrado.Text = FormatNumber(TotCobrado, 4)
        txtAplicado.Text = FormatNumber(TotAplicado, 4)
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        Barra.Value = Barra.Maximum
        ' The row count goes into the title, e.g. 12 rows gives "<product> (12) Registros
        ' Encontrados ".
        Me.Text = My.Application.Info.ProductName & " (" & Reg & ") Registros Encontrados "
        Exit Sub
' The total boxes keep whatever they showed before the failed query.
L0:
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
    End Sub
    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo,
                  "Exportar a Excel") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            ' The grid is chosen by the selected page's TabIndex, so the three pages' TabIndex
            ' values must be 0, 1 and 2 in the order of Grid, Grid2 and Grid3.
            If SSTab.SelectedTab.TabIndex = 0 Then
                Exporta_a_Excel(Grid)
            ElseIf SSTab.SelectedTab.TabIndex = 1 Then
                Exporta_a_Excel(Grid2)
            ElseIf SSTab.SelectedTab.TabIndex = 2 Then
                Exporta_a_Excel(Grid3)
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Reset()
        Me.Close()
    End Sub

    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)
        Dim Ds As DataSet
        ' Acts only on cells of the ColSucursal column while the grid has rows.
        If Grid.Columns(e.ColumnIndex).Name.Trim.ToUpper = "COLSUCURSAL" And
            Grid.CurrentCell.RowIndex < Grid.Rows.Count And Grid.Rows.Count >= 1 Then
            If Grid.Rows.Count < 1 Then
                MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
                Exit Sub
            End If
            ' The clicked row's branch name is kept in sSucursal and shown in lbl_Sucursal.
            sSucursal = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColSucursal").Value.ToString()
            lbl_Sucursal.Text = sSucursal

            On Error GoTo L0
            Barra.Minimum = 0
            Barra.Maximum = 100
            If CboSucursalConsulta.SelectedValue = "0" Or CboSucursalConsulta.SelectedValue = "TODOS" Then
                sId_Sucursal = "0"
            Else
                sId_Sucursal = CboSucursalConsulta.SelectedValue
            End If
            If Len(Trim(txtCliente.Text)) = 0 Then
                sCliente = "0"
            Else
                sCliente = Trim(txtCliente.Text)
            End If
            Barra.Value = 50
            Me.Cursor = Cursors.WaitCursor
            Dim Reg As Integer = 0
            Grid2.DataSource = Ds.Tables(0)
            Reg = Ds.Tables(0).Rows.Count
            Barra.Value = 0
            TotProyectado = 0
            TotCobrado = 0
            TotAplicado = 0
            txtProyectado.Text = 0
            Me.Cursor = Cursors.Default
            txtProyectado.Text = Reg
            Barra.Value = Barra.Maximum
            For Each Row As DataGridViewRow In Grid2.Rows
            Next

            ' TotalLts2 takes the collected total currently displayed, so the second tab shows it
            ' again in txtCobrado.
            TotalLts2 = FormatNumber(txtCobrado.Text, 4)
            Barra.Value = Barra.Maximum
            Me.Text = My.Application.Info.ProductName & " (" & Reg & ") Registros Encontrados "
            ' Selecting TabG2 raises SSTab_SelectedIndexChanged, which disables Refresh and swaps
            ' the figures in the total boxes.
            SSTab.SelectTab(TabG2)
            Exit Sub
L0:
            Me.Cursor = Cursors.Default
            Barra.Value = Barra.Maximum
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
        End If
    End Sub

    Private Sub txtCliente_TextChanged(sender As Object, e As EventArgs) Handles txtCliente.TextChanged
        ' Any non-numeric, non-blank text is cleared at once; "12a" becomes "", while a blank box
        ' is left alone.
        If Not IsNumeric(txtCliente.Text) And Not Trim(txtCliente.Text) = "" Then
            txtCliente.Text = ""
        End If
    End Sub

    Private Sub TxtCliente_GotFocus(sender As Object, e As EventArgs)
    End Sub
    Private Sub TxtCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCliente.KeyDown
        If IsNumeric(txtCliente.Text) Then
            ' Enter on a numeric code pads it to four digits ("7" becomes "0007") and moves focus
            ' to the search button, which raises LostFocus and re-pads it to six digits
            ' ("000007").
            If e.KeyCode = Keys.Enter And IsNumeric(txtCliente.Text) Then
                txtCliente.Text = String.Format("{0:0000}", CInt(txtCliente.Text))
                BtnBuscarCliente.Focus()
            End If
        End If
    End Sub
    Private Sub TxtCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCliente.KeyPress
        ' Marks the Enter character handled so it is not processed as input by the text box.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
        End If
    End Sub
    Private Sub TxtCliente_LostFocus(sender As Object, e As EventArgs) Handles txtCliente.LostFocus
        ' Blank or non-numeric text is cleared and no lookup is made.
        If Not IsNumeric(txtCliente.Text) Then
            txtCliente.Text = ""
            Exit Sub
        End If
        ' The code is padded to six digits before the lookup, e.g. "42" becomes "000042".
        txtCliente.Text = String.Format("{0:000000}", CInt(txtCliente.Text))
        CargaDatosCliente()
    End Sub
    Private Sub CargaDatosCliente()
        Dim Datos As Array
        ' TraeDatosCliente returns an array whose first element is "1" when the client was found
        ' and whose second element holds the name.
        Datos = TraeDatosCliente(txtCliente.Text.Trim(), CboMoneda.SelectedValue, "", 1, "", "")
        If Datos(0).ToString().Trim() = "1" Then
            txtNombreCliente.Text = Datos(1)
        Else
            txtNombreCliente.Text = "NO LOCALIZADO"
        End If
    End Sub

    Private Sub BtnBuscarCliente_Click(sender As Object, e As EventArgs) Handles BtnBuscarCliente.Click
        ' Errors from the dialog or the globals are ignored; the box then keeps whatever the
        ' globals hold.
        On Error Resume Next
        frmSelCliente.ShowDialog()
        ' The client id and name are read from globals after the selection dialog closes.
        txtCliente.Text = Glb_IdCliente
        txtNombreCliente.Text = Glb_NombreCliente
        cmdRefrescar.Focus()

    End Sub

    Private Sub TabG1_Click(sender As Object, e As EventArgs) Handles TabG1.Click
    End Sub

    Private Sub Grid2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid2.CellContentClick
        Dim Ds As DataSet
        ' Acts only on cells of the ColId_Vendedor column while Grid2 has rows.
        If Grid2.Columns(e.ColumnIndex).Name.Trim.ToUpper = "COLID_VENDEDOR" And
            Grid2.CurrentCell.RowIndex < Grid2.Rows.Count And Grid2.Rows.Count >= 1 Then
            If Grid2.Rows.Count < 1 Then
                MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
                Exit Sub
            End If
            ' The clicked seller id overwrites sId_Sucursal; RellenaGrid rebuilds that field from
            ' the branch combo on its next run.
            sId_Sucursal = Grid2.Rows(Grid2.CurrentCell.RowIndex).Cells("ColId_Vendedor").Value.ToString()

            On Error GoTo L0
            Barra.Minimum = 0
            Barra.Maximum = 100
            Barra.Value = 50
            Me.Cursor = Cursors.WaitCursor
            Grid3.DataSource = Ds.Tables(0)
            Dim Reg As Integer = 0
            Barra.Value = 0

            Me.Cursor = Cursors.Default
            txtProyectado.Text = Reg
            Barra.Value = Barra.Maximum
            Barra.Value = Barra.Maximum
            ' The title here counts clients with a balance rather than report rows.
            Me.Text = My.Application.Info.ProductName & " (" & Reg & ") Clientes Con Saldo Encontrados "
            ' Moving to Tab3 raises SSTab_SelectedIndexChanged; on that tab the total boxes are
            ' left as they are.
            SSTab.SelectTab(Tab3)
            Exit Sub
L0:
            Me.Cursor = Cursors.Default
            Barra.Value = Barra.Maximum
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
        End If
    End Sub

    Private Sub SSTab_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SSTab.SelectedIndexChanged
        ' Refresh is enabled only on the first tab, because RellenaGrid only fills Grid.
        If SSTab.SelectedTab.TabIndex <> 0 Then
            cmdRefrescar.Enabled = False
        Else
            cmdRefrescar.Enabled = True
        End If
        ' The first tab shows the sums from RellenaGrid, the second shows TotalPrecio2 and
        ' TotalLts2, and any other tab leaves the boxes unchanged.
        If SSTab.SelectedTab.TabIndex = 0 Then
            txtAplicado.Text = FormatNumber(TotAplicado, 4)
            txtCobrado.Text = FormatNumber(TotCobrado, 4)
        ElseIf SSTab.SelectedTab.TabIndex = 1 Then
            txtAplicado.Text = FormatNumber(TotalPrecio2, 4)
            txtCobrado.Text = FormatNumber(TotalLts2, 4)
        End If
    End Sub

    Private Sub FrameConsultas_Enter(sender As Object, e As EventArgs) Handles FrameConsultas.Enter

    End Sub

    Private Sub Grid_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs)
        Dim Columna As DataGridViewColumn
        For Each Columna In Grid.Columns
            ' Columns from index 2 onward get right alignment, auto-size and two-decimal format,
            ' so 1234.5 shows as "1,234.50" under en-US settings.
            If Columna.Index > 1 Then
                Columna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Columna.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                Columna.DefaultCellStyle.Format = "N2"
            End If
        Next
    End Sub

    Private Sub Grid2_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles Grid2.RowsAdded
        Dim Columna As DataGridViewColumn
        For Each Columna In Grid2.Columns
            ' In Grid2 the first three columns keep their formatting; later columns are formatted
            ' as amounts.
            If Columna.Index > 2 Then
                Columna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Columna.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                Columna.DefaultCellStyle.Format = "N2"
            End If
        Next
    End Sub

    Private Sub Grid3_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles Grid3.RowsAdded
        Dim Columna As DataGridViewColumn
        For Each Columna In Grid3.Columns
            ' In Grid3 the first six columns keep their formatting; later columns are formatted as
            ' amounts.
            If Columna.Index > 5 Then
                Columna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Columna.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                Columna.DefaultCellStyle.Format = "N2"
            End If
        Next
    End Sub

    Private Sub txtReg_TextChanged(sender As Object, e As EventArgs) Handles txtProyectado.TextChanged

    End Sub
End Class
