' Builds a sales report by branch with two levels of drill-down. Each level comes from a reporting
' call on Conexiones that takes the client filter, the seller filter, a yyyy/MM/dd date range and
' the currency code. Refresh fills Grid with one row per branch; clicking a branch cell stores the
' branch in lbl_Sucursal and fills Grid2 by seller, and clicking a seller id there fills Grid3 by
' client using that branch, that seller and the client filter kept from the earlier load. Each
' load sums the grid's total column into the totals box, and the first two levels cache their sums
' so switching tabs can show them again. The client box keeps only numeric input, which is
' zero-padded and resolved to a name.
Imports System.Math

Public Class frmVentasxSucursalLts

    Dim Periodo1 As String
    Dim Periodo2 As String
    Dim Periodo3 As String
    Dim Periodo4 As String
    Dim Periodo5 As String
    ''' <summary>
    ''' Running sum of the total column of whichever grid was loaded last; it is reset before each
    ''' sum.
    ''' </summary>
    Dim TotLitros As Double
    Dim TotPrecio As Double
    Dim TotPzas As Double
    Dim iMon As Integer
    Dim sSucursal As String = ""
    ''' <summary>
    ''' RellenaGrid and the Grid click set sId_Vendedor and sCliente from the filter boxes, while
    ''' the Grid2 click replaces sId_Vendedor with the clicked seller and reuses sCliente as it was
    ''' last computed.
    ''' </summary>
    Dim sId_Vendedor As String = ""
    Dim sCliente As String = ""
    Dim Cliente As String
    Dim NombreCliente As String
    Dim TotalPzas1 As Double
    Dim TotalPzas2 As Double
    Dim TotalPrecio1 As Double
    Dim TotalPrecio2 As Double
    ''' <summary>
    ''' Totals cached for the branch tab (1) and the seller tab (2), so SSTab_SelectedIndexChanged
    ''' can restore them when the user switches back to those tabs.
    ''' </summary>
    Dim TotalLts1 As Double
    Dim TotalLts2 As Double

    ''' <summary>
    ''' Styles the designer columns of all three grids with fixed alignment and a highlighted total
    ''' column; numeric columns that arrive with the data are styled in the RowsAdded handlers.
    ''' </summary>
    Private Sub FormateaGrid()
        Grid.Columns("ColTotal").DefaultCellStyle.BackColor = Color.LightYellow
        Grid2.Columns("ColTotalV").DefaultCellStyle.BackColor = Color.LightYellow
        Grid3.Columns("ColTotalC").DefaultCellStyle.BackColor = Color.LightYellow

        Grid.Columns("ColSucursal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Grid.Columns("ColTotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Grid2.Columns("ColId_Vendedor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Grid2.Columns("ColVendedor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Grid2.Columns("ColTotalV").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Grid3.Columns("ColSucursal_C").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Grid3.Columns("ColId_Vendedor_C").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Grid3.Columns("ColVendedor_C").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Grid3.Columns("ColId_Cliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Grid3.Columns("ColCliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Grid3.Columns("ColTotalC").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        'Tipo de Letra
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

    End Sub

    Private Sub frmFacturacionDiariaDet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        VOficina.btnMostrar(cmdRefrescar)

        ' iMon stays 0 while the combo boxes are filled and becomes 1 once the default currency is
        ' selected.
        iMon = 0


        FormateaGrid()
        Conexiones.pubRellenarCboVendedores(CboVendedorConsulta, True, "", "")
        CatalogosSAT.pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        ' Default currency for every report query; it is passed trimmed and upper-cased.
        CboMoneda.SelectedValue = "MXN"
        iMon = 1

        ' The unit label for the totals depends on the global company id: litres for the one
        ' listed, amount before tax for all others.
        If Glb_Id_Empresa = "EAGLE" Then Label5.Text = "LITROS" Else Label5.Text = "IMPORTE S/IVA"
        txtImporteTotal.Text = FormatNumber(0, 2)
        txtLitrosTotales.Text = FormatNumber(0, 2)

        txtReg.Text = 0

    End Sub

    Private Sub frmFacturacionDiariaDet_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        On Error Resume Next


        ' Keeps the tab control 40 px shorter than the form and gives Grid what remains below the
        ' filter frame. For example, a 600 px form gives a 560 px tab and, with a 120 px frame, a
        ' 410 px grid. Errors from these assignments are ignored by On Error Resume Next.
        SSTab.Height = Me.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 30

    End Sub

    Private Sub CmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Loads the top level, one row per branch, from the filters on the form and records the litre
    ''' total in TotalLts1. Any error, including a failed query or a cell that cannot become a
    ''' Double, jumps to Err_Renamed, which restores the cursor, fills the bar and shows the
    ''' message.
    ''' </summary>
    Private Sub RellenaGrid()
        Dim ds As DataSet
        Dim cont As Integer
        On Error GoTo Err_Renamed

        'Definimos el valor mínimo
        Barra.Minimum = 0
        'Establecemos el valor máximo
        Barra.Maximum = 100

        ' Si el Vendedor es TODOS, el ID de vendedor es = 0
        If CboVendedorConsulta.SelectedValue = "0" Or CboVendedorConsulta.SelectedValue = "TODOS" Then
            sId_Vendedor = "0"
        Else
            sId_Vendedor = CboVendedorConsulta.SelectedValue
        End If

        ' An empty client box is sent as "0", mirroring the rule for all sellers above.
        If Len(Trim(txtCliente.Text)) = 0 Then
            sCliente = "0"

        Else
            sCliente = Trim(txtCliente.Text)

        End If

        Barra.Value = 50

        Me.Cursor = Cursors.WaitCursor
        ' Dates go as yyyy/MM/dd text and the currency as trimmed upper-case text; the first table
        ' of the returned DataSet becomes the grid source.
        ds = Conexiones.RPT_SP_VENTAS_X_SUCURSAL_LTS(sCliente, sId_Vendedor, Format(DpFechaini.Value, "yyyy/MM/dd"), Format(DpFechaFin.Value, "yyyy/MM/dd"), UCase(Trim(CboMoneda.SelectedValue)))

        cont = 0
        Barra.Value = 0
        TotLitros = 0
        TotPrecio = 0

        txtReg.Text = 0
        Grid.DataSource = ds.Tables(0)

        cont = ds.Tables(0).Rows.Count

        ' The Object cell value is converted to Double implicitly, so a non-numeric or null cell
        ' raises an error and ends at Err_Renamed.
        For Each dRow As DataGridViewRow In Grid.Rows
            TotLitros += dRow.Cells("ColTotal").Value
        Next

        txtLitrosTotales.Text = FormatNumber(TotLitros, 4)
        ' Parses the formatted text back into the cache, so the cached total is rounded to 4
        ' decimals: 1234.56789 becomes 1,234.5679 and then 1234.5679.
        TotalLts1 = FormatNumber(txtLitrosTotales.Text, 4)

        Me.Cursor = Cursors.Default
        txtReg.Text = cont
        'Incrementamos el valor de la barra de progreso
        Barra.Value = Barra.Maximum
        Barra.Value = Barra.Maximum

        Me.Text = My.Application.Info.ProductName & " (" & cont & ") Registros Encontrados "
        Exit Sub
Err_Renamed:
        Me.Cursor = Cursors.Default
        'Incrementamos el valor de la barra de progreso
        Barra.Value = Barra.Maximum
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
    End Sub

    Private Sub BtnExporta_a_Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExporta_a_Excel.Click
        Dim respuesta As Integer
        respuesta = MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Exportar a Excel")
        If respuesta = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            ' Picks the grid by the TabIndex of the selected tab page, so the pages must keep
            ' TabIndex 0, 1 and 2 in the order Grid, Grid2, Grid3; any other value exports
            ' nothing.
            If SSTab.SelectedTab.TabIndex = 0 Then
                Conexiones.Exporta_a_Excel(Grid)
            ElseIf SSTab.SelectedTab.TabIndex = 1 Then
                Conexiones.Exporta_a_Excel(Grid2)
            ElseIf SSTab.SelectedTab.TabIndex = 2 Then
                Conexiones.Exporta_a_Excel(Grid3)
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSalir.Click
        Reset()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handles the first drill-down, which acts only on a click in the ColSucursal column. It
    ''' stores the branch in lbl_Sucursal.Text, where the Grid2 click later reads it, reloads Grid2
    ''' by seller for that branch with the current filters, caches the litre total in TotalLts2 and
    ''' switches to the seller tab.
    ''' </summary>
    Private Sub Grid_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        Dim ds As DataSet
        Dim cont As Integer
        ' Si está haciendo Click en la Columna de Sucursal, entonces carga el Grid2
        If Grid.Columns(e.ColumnIndex).Name.Trim.ToUpper = "COLSUCURSAL" And Grid.CurrentCell.RowIndex < Grid.Rows.Count And Grid.Rows.Count >= 1 Then
            If Grid.Rows.Count < 1 Then
                MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Else
                sSucursal = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColSucursal").Value.ToString

                lbl_Sucursal.Text = sSucursal


                ' Err_Renamed catches errors only from this point on, so reading the branch cell
                ' above is not covered by it.
                On Error GoTo Err_Renamed

                'Definimos el valor mínimo
                Barra.Minimum = 0
                'Establecemos el valor máximo
                Barra.Maximum = 100

                ' Si el Vendedor es TODOS, el ID de vendedor es = 0
                If CboVendedorConsulta.SelectedValue = "0" Or CboVendedorConsulta.SelectedValue = "TODOS" Then
                    sId_Vendedor = "0"
                Else
                    sId_Vendedor = CboVendedorConsulta.SelectedValue
                End If

                If Len(Trim(txtCliente.Text)) = 0 Then
                    sCliente = "0"
                Else
                    sCliente = Trim(txtCliente.Text)
                End If
                Barra.Value = 50

                Me.Cursor = Cursors.WaitCursor

                ds = Conexiones.RPT_SP_VENTAS_X_VENDEDOR_LTS(lbl_Sucursal.Text, sCliente, sId_Vendedor, Format(DpFechaini.Value, "yyyy/MM/dd"), Format(DpFechaFin.Value, "yyyy/MM/dd"), UCase(Trim(CboMoneda.SelectedValue)))

                cont = 0
                Grid2.DataSource = ds.Tables(0)
                cont = ds.Tables(0).Rows.Count

                Barra.Value = 0
                TotLitros = 0
                TotPrecio = 0
                TotPzas = 0
                txtReg.Text = 0

                Me.Cursor = Cursors.Default
                txtReg.Text = cont
                'Incrementamos el valor de la barra de progreso
                Barra.Value = Barra.Maximum

                For Each dRow As DataGridViewRow In Grid2.Rows
                    TotLitros += dRow.Cells("ColTotalV").Value
                Next

                txtLitrosTotales.Text = FormatNumber(TotLitros, 4)
                ' TotalLts2 is set before the tab switch below, because selecting TabG2 raises
                ' SSTab_SelectedIndexChanged, which rewrites the totals box from this cache.
                TotalLts2 = FormatNumber(txtLitrosTotales.Text, 4)

                'Incrementamos el valor de la barra de progreso
                Barra.Value = Barra.Maximum


                Me.Text = My.Application.Info.ProductName & " (" & cont & ") Registros Encontrados "
                Me.SSTab.SelectTab(TabG2)
                Exit Sub
Err_Renamed:
                Me.Cursor = Cursors.Default
                'Incrementamos el valor de la barra de progreso
                Barra.Value = Barra.Maximum
                MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
            End If
        End If
    End Sub


    Private Sub txtCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCliente.TextChanged
        ' Clears any non-numeric entry as soon as it is typed, so only text IsNumeric accepts can
        ' remain, which includes values such as 12.5.
        If Not IsNumeric(txtCliente.Text) And Trim(txtCliente.Text) <> "" Then
            txtCliente.Text = ""
        End If
    End Sub

    Private Sub TxtCliente_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TxtCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCliente.KeyDown
        If IsNumeric(txtCliente.Text) Then
            ' Enter pads the number to 4 digits, so 42 becomes 0042, and moves focus to the search
            ' button; leaving the box then runs TxtCliente_LostFocus, which pads to 6 digits.
            If e.KeyCode = Keys.Enter And IsNumeric(txtCliente.Text) Then
                txtCliente.Text = String.Format("{0:0000}", CInt(txtCliente.Text))
                BtnBuscarCliente.Focus()
            End If
        End If
    End Sub

    Private Sub TxtCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCliente.KeyPress
        ' Marks Enter as handled so the key press does nothing further in the box once KeyDown has
        ' processed it.
        If (e.KeyChar = Convert.ToChar(Keys.Enter)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TxtCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCliente.LostFocus
        ' Non-numeric text is cleared with no lookup. CInt rounds fractions with banker's
        ' rounding, so 12.5 becomes 000012 and 13.5 becomes 000014, while 42 becomes 000042,
        ' before the name is looked up.
        If IsNumeric(txtCliente.Text) = False Then
            txtCliente.Text = ""
        Else
            txtCliente.Text = String.Format("{0:000000}", CInt(txtCliente.Text))
            CargaDatosCliente()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the client by the padded id and the selected currency. A first element of "1" means
    ''' found, with the name in the second element; otherwise the name box shows NO LOCALIZADO.
    ''' </summary>
    Private Sub CargaDatosCliente()
        Dim Datos As Array
        Datos = Conexiones.TraeDatosCliente(txtCliente.Text.Trim, CboMoneda.SelectedValue, "", 1, "", "")
        If Datos(0).ToString.Trim = "1" Then
            txtNombreCliente.Text = Datos(1)
        Else
            txtNombreCliente.Text = "NO LOCALIZADO"
        End If
    End Sub

    ''' <summary>
    ''' Opens the client picker modally and copies the id and name it leaves in Glb_IdCliente and
    ''' Glb_NombreCliente; errors are ignored by On Error Resume Next.
    ''' </summary>
    Private Sub BtnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscarCliente.Click
        On Error Resume Next
        frmSelCliente.ShowDialog()
        txtCliente.Text = Glb_IdCliente
        txtNombreCliente.Text = Glb_NombreCliente
        cmdRefrescar.Focus()

    End Sub

    ''' <summary>
    ''' Handles the second drill-down, which acts on a click in ColId_Vendedor. It overwrites
    ''' sId_Vendedor with that seller and loads Grid3 by client for the branch in lbl_Sucursal.Text
    ''' and the sCliente kept from the previous load, without rereading the filter boxes. It then
    ''' switches to Tab3.
    ''' </summary>
    Private Sub Grid2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid2.CellContentClick
        Dim ds As DataSet
        Dim cont As Integer
        ' Si está haciendo Click en la Columna de Vendedor, entonces carga el Grid3
        If Grid2.Columns(e.ColumnIndex).Name.Trim.ToUpper = "COLID_VENDEDOR" And Grid2.CurrentCell.RowIndex < Grid2.Rows.Count And Grid2.Rows.Count >= 1 Then
            If Grid2.Rows.Count < 1 Then
                MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Else
                sId_Vendedor = Grid2.Rows(Grid2.CurrentCell.RowIndex).Cells("ColId_Vendedor").Value.ToString

                On Error GoTo Err_Renamed

                'Definimos el valor mínimo
                Barra.Minimum = 0
                'Establecemos el valor máximo
                Barra.Maximum = 100


                Barra.Value = 50

                Me.Cursor = Cursors.WaitCursor
                ds = Conexiones.RPT_SP_VENTAS_X_CLIENTE_LTS(lbl_Sucursal.Text, sCliente, sId_Vendedor, Format(DpFechaini.Value, "yyyy/MM/dd"), Format(DpFechaFin.Value, "yyyy/MM/dd"), UCase(Trim(CboMoneda.SelectedValue)))
                Grid3.DataSource = ds.Tables(0)

                cont = 0
                cont = ds.Tables(0).Rows.Count

                Barra.Value = 0
                TotLitros = 0
                TotPrecio = 0
                TotPzas = 0
                txtReg.Text = 0

                Me.Cursor = Cursors.Default
                txtReg.Text = cont
                'Incrementamos el valor de la barra de progreso
                Barra.Value = Barra.Maximum

                For Each dRow As DataGridViewRow In Grid3.Rows
                    TotLitros += dRow.Cells("ColTotalC").Value
                Next

                ' Grid3 has no cached total; the tab handler leaves the boxes untouched for this
                ' tab, so they keep whatever this load or a later tab switch writes.
                txtLitrosTotales.Text = FormatNumber(TotLitros, 4)
                txtImporteTotal.Text = FormatNumber(TotPrecio, 4)

                'Incrementamos el valor de la barra de progreso
                Barra.Value = Barra.Maximum

                Me.Text = My.Application.Info.ProductName & " (" & cont & ") Clientes Con Saldo Encontrados "
                Me.SSTab.SelectTab(Tab3)
                Exit Sub
Err_Renamed:
                Me.Cursor = Cursors.Default
                'Incrementamos el valor de la barra de progreso
                Barra.Value = Barra.Maximum
                MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refresh is enabled only while the page with TabIndex 0 is selected. Switching to the page
    ''' with TabIndex 0 or 1 restores that level's cached totals, and any other page leaves the
    ''' boxes as they are.
    ''' </summary>
    Private Sub SSTab_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSTab.SelectedIndexChanged
        If SSTab.SelectedTab.TabIndex <> 0 Then
            cmdRefrescar.Enabled = False
        Else
            cmdRefrescar.Enabled = True
        End If
        If SSTab.SelectedTab.TabIndex = 0 Then
            txtImporteTotal.Text = FormatNumber(TotalPrecio1, 4)
            txtLitrosTotales.Text = FormatNumber(TotalLts1, 4)
        ElseIf SSTab.SelectedTab.TabIndex = 1 Then
            txtImporteTotal.Text = FormatNumber(TotalPrecio2, 4)
            txtLitrosTotales.Text = FormatNumber(TotalLts2, 4)
        Else

        End If

    End Sub

    Private Sub FrameConsultas_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrameConsultas.Enter

    End Sub

    ''' <summary>
    ''' On every row addition, makes each column after the first two right-aligned, auto-sized and
    ''' N2, meaning two decimals with grouping; the totals boxes use four decimals instead.
    ''' </summary>
    Private Sub Grid_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles Grid.RowsAdded
        For Each col As DataGridViewColumn In Me.Grid.Columns
            'Para dejar siempre las columnas de Cantidad y Precio visibles siempre por defecto
            If col.Index > 1 Then
                col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                col.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                col.DefaultCellStyle.Format = "N2"
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same styling as Grid_RowsAdded, applied to Grid2 columns after the first three.
    ''' </summary>
    Private Sub Grid2_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles Grid2.RowsAdded
        For Each col As DataGridViewColumn In Me.Grid2.Columns
            'Para dejar siempre las columnas de Cantidad y Precio visibles siempre por defecto
            If col.Index > 2 Then
                col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                col.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                col.DefaultCellStyle.Format = "N2"
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same styling as Grid_RowsAdded, applied to Grid3 columns after the first six.
    ''' </summary>
    Private Sub Grid3_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles Grid3.RowsAdded
        For Each col As DataGridViewColumn In Me.Grid3.Columns
            'Para dejar siempre las columnas de Cantidad y Precio visibles siempre por defecto
            If col.Index > 5 Then
                col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                col.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                col.DefaultCellStyle.Format = "N2"
            End If
        Next
    End Sub

End Class
