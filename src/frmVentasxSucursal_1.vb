' A three-level sales drill-down for a date range and currency, with optional client, salesperson
' and department filters. The first tab holds litres, pieces and amount per branch. Clicking a
' branch cell loads per-salesperson rows for that branch into the second tab, and clicking a
' salesperson id loads per-client rows into the third. Each level reads the filters into the
' shared string fields, using "0" for "no filter", calls a Conexiones method that returns a
' SqlDataReader, fills its grid, then updates the record count, litre total and window title.
' Because the branch travels through lbl_Sucursal and the client through sCliente, the levels must
' be opened in order.
Option Explicit On
Imports System.Data.SqlClient
Public Class frmVentasxSucursal_1

    Dim Periodo1 As String
    Dim Periodo2 As String
    Dim Periodo3 As String
    Dim Periodo4 As String
    Dim Periodo5 As String
    ''' <summary>
    ''' Running litre sum for whichever grid was filled last; each query resets it before reading,
    ''' so it never mixes levels.
    ''' </summary>
    Dim TotLitros As Decimal
    Dim TotPrecio As Decimal
    Dim iMon As Integer
    ''' <summary>
    ''' Branch taken from the clicked first-level row; lbl_Sucursal carries the same value into the
    ''' third-level query.
    ''' </summary>
    Dim sSucursal As String = ""
    ''' <summary>
    ''' Either "0" for all salespeople or an id. A second-level click overwrites it with the clicked
    ''' id, and the next branch click or refresh rereads it from the combo.
    ''' </summary>
    Dim sId_Vendedor As String = ""
    ''' <summary>
    ''' Trimmed client number or "0". The third level reuses the value stored by the last branch
    ''' click or refresh and does not reread txtCliente.
    ''' </summary>
    Dim sCliente As String = ""
    Dim Cliente As String
    Dim NombreCliente As String
    Dim sDepto As String


    ''' <summary>
    ''' Column names here must match the designer columns of the three grids. The amount columns get
    ''' a green background, and the numeric columns are right-aligned because they hold preformatted
    ''' strings. Only the first grid's font is set.
    ''' </summary>
    Private Sub FormateaGrid()

        Grid.Columns("ColImporteG").DefaultCellStyle.BackColor = Color.PaleGreen
        Grid2.Columns("ColImporteV").DefaultCellStyle.BackColor = Color.PaleGreen
        Grid3.Columns("ColImporteC").DefaultCellStyle.BackColor = Color.PaleGreen

        Grid.Columns("ColSucursal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Grid.Columns("ColLtsG").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColPzasG").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColImporteG").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Grid2.Columns("ColLtsV").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid2.Columns("ColPzasV").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid2.Columns("ColImporteV").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Grid3.Columns("ColLtsC").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid3.Columns("ColPzasC").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid3.Columns("ColImporteC").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

    End Sub

    Private Sub frmFacturacionDiariaDet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        VOficina.btnMostrar(cmdRefrescar)
        ' iMon is held at 0 while the combos are filled and set to 1 once the currency default has
        ' been chosen.
        iMon = 0
        FormateaGrid()
        Conexiones.pubRellenarCboVendedores(CboVendedorConsulta, True, "", "")
        Conexiones.CargaDepartamentos(CboDeptoConsulta, "", True)
        CatalogosSAT.pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        ' This runs after the catalogue is loaded, so "MXN" can be matched against the loaded
        ' values.
        CboMoneda.SelectedValue = "MXN"
        iMon = 1
        txtCostoTotal.Text = FormatNumber(0, 2)
        txtLitrosTotales.Text = FormatNumber(0, 2)
        txtReg.Text = CStr(0)

    End Sub

    Private Sub frmFacturacionDiariaDet_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Resize errors are swallowed so that a very small or minimized window cannot raise.
        ' Example: a form 600 high makes the tab 560 high and the grid 560 − FrameConsultas.Height
        ' − 30. Only the first grid is resized.
        On Error Resume Next
        SSTab.Height = Me.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 30
    End Sub
    Private Sub CmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Builds the branch level. It maps each filter to "0" or a value, runs the branch procedure,
    ''' and adds one row per reader record. While adding rows it counts them and sums Lts, then
    ''' closes the reader. Any error jumps to the handler, which restores the cursor and closes the
    ''' reader if it was obtained.
    ''' </summary>
    Private Sub RellenaGrid()
        'Declaracion de variables
        Dim datRecordset As SqlDataReader

        On Error GoTo ERROR_Renamed

        Barra.Minimum = 0
        Barra.Maximum = 100
        'Codigo ejecutable

        If CboVendedorConsulta.SelectedValue = "0" Or CboVendedorConsulta.SelectedValue = "TODOS" Then
            sId_Vendedor = ("0")
        Else
            sId_Vendedor = CStr(CboVendedorConsulta.SelectedValue)
        End If

        If Len(Trim(CboDeptoConsulta.Text)) = 0 Or UCase(Trim(CboDeptoConsulta.Text)) = "TODOS" Or UCase(Trim(CboDeptoConsulta.Text)) = "TODAS" Then
            sDepto = ("0")
        Else
            sDepto = Trim(CStr(CboDeptoConsulta.SelectedValue))
        End If

        If Len(Trim(txtCliente.Text)) = 0 Then
            sCliente = ("0")
        Else
            sCliente = Trim(txtCliente.Text)
        End If

        Barra.Value = 50
        Me.Cursor = Cursors.WaitCursor
        ' The Format/CDate round trip drops the time of day from both pickers before they are
        ' passed with the upper-cased currency code.
        datRecordset = Conexiones.RPT_SP_VENTAS_X_SUCURSAL_1(sCliente, sId_Vendedor, sDepto, CDate(Format(DpFechaini.Value, "yyyy/MM/dd")), CDate(Format(DpFechaFin.Value, "yyyy/MM/dd")), UCase(Trim(CStr(CboMoneda.SelectedValue))))

        Dim lngContador As Integer = 0
        Grid.Rows.Clear()
        Barra.Value = 0
        ' Assigning Nothing to a Decimal gives 0, so totals restart for every query.
        TotLitros = Nothing
        TotPrecio = Nothing
        txtReg.Text = CStr(0)
        ' With no rows the loop is skipped and the count and litre total stay at zero.
        If datRecordset.HasRows Then
            'Añadimos las columnas al grid
            While datRecordset.Read
                Barra.Value = 60
                ' The value order must match the grid's column order: branch, litres, pieces,
                ' amount. Numbers are stored as strings with 4 decimals.
                Grid.Rows.Add(Trim(CStr(datRecordset!Sucursal)),
                                  FormatNumber(datRecordset!Lts, 4),
                                  FormatNumber(datRecordset!Pzas, 4),
                                  FormatNumber(datRecordset!Importe, 4))


                lngContador = lngContador + 1
                ' Litres are summed from the raw reader value, not from the formatted cell text.
                TotLitros = TotLitros + datRecordset!Lts
                Barra.Value = 80
            End While
        End If

        Me.Cursor = Cursors.Default
        txtReg.Text = CStr(lngContador)
        Barra.Value = Barra.Maximum
        txtLitrosTotales.Text = FormatNumber(TotLitros, 2)
        Barra.Value = Barra.Maximum
        Me.Text = My.Application.Info.ProductName & " (" & lngContador & ")" &
           " Clientes Con Saldo Encontrados "

        datRecordset.Close()
        datRecordset = Nothing
        'fin del codigo ejecutable

        Exit Sub

' If the failure happened before the reader was returned, datRecordset is Nothing and only the
' cursor, bar and message are handled.
ERROR_Renamed:
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        If datRecordset IsNot Nothing Then datRecordset.Close()
        datRecordset = Nothing

        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")

    End Sub

    Private Sub BtnExporta_a_Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExporta_a_Excel.Click

        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then

            Me.Cursor = Cursors.WaitCursor

            ' The grid is chosen by the selected tab page's TabIndex: 0, 1 and 2 map to the three
            ' grids, and any other value exports nothing.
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


    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSalir.Click

        Reset()
        Me.Close()

    End Sub

    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick
        ' Only clicks on the branch column start the drill-down, and only while the grid has rows.
        If Grid.Columns(e.ColumnIndex).Name.Trim.ToUpper = "COLSUCURSAL" And Grid.CurrentCell.RowIndex < Grid.Rows.Count And Grid.Rows.Count >= 1 Then
            If Grid.Rows.Count < 1 Then
                MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Else
                'Emprezamos a mandar la Informacion 
                sSucursal = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColSucursal").Value.ToString
                ' The label doubles as storage: the salesperson-level click later passes
                ' lbl_Sucursal.Text as the branch.
                lbl_Sucursal.Text = sSucursal

                Dim datRecordset_Det As SqlDataReader

                On Error GoTo ERROR_Renamed

                Barra.Minimum = 0
                Barra.Maximum = 100
                'Codigo ejecutable

                If CboVendedorConsulta.SelectedValue = "0" Or CboVendedorConsulta.SelectedValue = "TODOS" Then
                    sId_Vendedor = ("0")
                Else
                    sId_Vendedor = CStr(CboVendedorConsulta.SelectedValue)
                End If


                If Len(Trim(CboDeptoConsulta.Text)) = 0 Or UCase(Trim(CboDeptoConsulta.Text)) = "TODOS" Or UCase(Trim(CboDeptoConsulta.Text)) = "TODAS" Then
                    sDepto = ("0")
                Else
                    sDepto = Trim(CStr(CboDeptoConsulta.SelectedValue))
                End If

                If Len(Trim(txtCliente.Text)) = 0 Then
                    sCliente = ("0")
                Else
                    sCliente = Trim(txtCliente.Text)
                End If
                Barra.Value = 50
                Me.Cursor = Cursors.WaitCursor
                ' Same filters as the branch level plus the clicked branch, sent to the
                ' salesperson procedure.
                datRecordset_Det = Conexiones.RPT_SP_VENTAS_X_VENDEDOR_1(lbl_Sucursal.Text, sCliente, sId_Vendedor, sDepto, CDate(Format(DpFechaini.Value, "yyyy/MM/dd")), CDate(Format(DpFechaFin.Value, "yyyy/MM/dd")), UCase(Trim(CStr(CboMoneda.SelectedValue))))

                Dim lngContador As Integer = 0
                Grid2.Rows.Clear()
                Barra.Value = 0
                TotLitros = Nothing
                TotPrecio = Nothing

                txtReg.Text = CStr(0)

                If datRecordset_Det.HasRows Then
                    'Añadimos las columnas al grid

                    While datRecordset_Det.Read
                        Barra.Value = 60
                        ' The row order is salesperson id, name, litres, pieces, amount. The id
                        ' column is what the second grid's click handler looks for.
                        Grid2.Rows.Add(Trim(CStr(datRecordset_Det!id_vendedor)),
                                          Trim(CStr(datRecordset_Det!Vendedor)),
                                          FormatNumber(datRecordset_Det!Lts, 4),
                                          FormatNumber(datRecordset_Det!Pzas, 4),
                                          FormatNumber(datRecordset_Det!Importe, 4))


                        lngContador = lngContador + 1
                        TotLitros = TotLitros + datRecordset_Det!Lts
                        Barra.Value = 80
                    End While
                End If

                Me.Cursor = Cursors.Default
                txtReg.Text = CStr(lngContador)
                Barra.Value = Barra.Maximum
                txtLitrosTotales.Text = FormatNumber(TotLitros, 2)
                Barra.Value = Barra.Maximum
                Me.Text = My.Application.Info.ProductName & " (" & lngContador & ")" &
                   " Clientes Con Saldo Encontrados "
                datRecordset_Det.Close()
                datRecordset_Det = Nothing
                'fin del codigo ejecutable
                Me.SSTab.SelectTab(Me.TabG2)
                Exit Sub

' The label sits inside the If block so that the handler can reach datRecordset_Det, which is
' declared there.
ERROR_Renamed:
                Me.Cursor = Cursors.Default
                Barra.Value = Barra.Maximum
                If datRecordset_Det IsNot Nothing Then datRecordset_Det.Close()
                datRecordset_Det = Nothing
                MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
            End If
        End If
    End Sub

    Private Sub txtCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCliente.TextChanged
        ' Any non-numeric text is wiped at once; for example, typing "12a" empties the box. The
        ' clear raises TextChanged again with empty text, which passes this test.
        If Not IsNumeric(txtCliente.Text) And Trim(Me.txtCliente.Text) <> "" Then
            Me.txtCliente.Text = ""
            Exit Sub
        End If
    End Sub

    Private Sub TxtCliente_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub TxtCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCliente.KeyDown
        ' On Enter with numeric text, the client number is padded to four digits ("12" becomes
        ' "0012") and focus moves to the search button. That move fires LostFocus, which pads
        ' again to six digits ("000012") and looks up the name.
        If IsNumeric(txtCliente.Text) Then
            If e.KeyCode = Keys.Return And IsNumeric(txtCliente.Text) Then
                txtCliente.Text = String.Format("{0:0000}", CInt(txtCliente.Text))
                BtnBuscarCliente.Focus()

            End If
        End If
    End Sub

    Private Sub TxtCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCliente.KeyPress
        ' Marking the Enter character as handled keeps it out of the text box after KeyDown has
        ' acted on it.
        If e.KeyChar = Convert.ToChar(13) Then e.Handled = True
    End Sub

    Private Sub TxtCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCliente.LostFocus
        ' Empty or non-numeric text is cleared without a lookup. A numeric value is padded to six
        ' digits before CargaDatosCliente reads it.
        If Not IsNumeric(txtCliente.Text) Then
            txtCliente.Text = ""
        Else
            txtCliente.Text = String.Format("{0:000000}", CInt(txtCliente.Text))
            CargaDatosCliente()

        End If
    End Sub

    ''' <summary>
    ''' Looks up the client with the current currency. Element 0 equal to "1" means found, and
    ''' element 1 then holds the name; anything else shows "NO LOCALIZADO".
    ''' </summary>
    Private Sub CargaDatosCliente()

        Dim DatosCliente As Array

        DatosCliente = Conexiones.TraeDatosCliente(txtCliente.Text.Trim(), CStr(CboMoneda.SelectedValue), "", 1, "", "")
        If DatosCliente(0).ToString.Trim = "1" Then
            txtNombreCliente.Text = DatosCliente(1)
        Else
            txtNombreCliente.Text = "NO LOCALIZADO"
        End If

    End Sub
    Private Sub BtnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscarCliente.Click
        ' Errors are ignored, so a failed step leaves the remaining fields as they are and focus
        ' still moves to refresh.
        On Error Resume Next
        frmSelCliente.ShowDialog()
        ' The picker dialog reports its choice through Glb_IdCliente and Glb_NombreCliente.
        ' Assigning the id also runs the numeric check in txtCliente_TextChanged.
        txtCliente.Text = Glb_IdCliente
        Conexiones.CLI_SP_TraerDatosxCliente(Trim(Glb_IdCliente))
        txtNombreCliente.Text = Glb_NombreCliente
        Me.cmdRefrescar.Focus()

    End Sub

    Private Sub Grid2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid2.CellContentClick
        ' Only clicks on the salesperson id column drill into clients, and the column name is
        ' compared in upper case.
        If Grid2.Columns(e.ColumnIndex).Name.Trim.ToUpper = "COL_ID_VENDEDOR" And Grid2.CurrentCell.RowIndex < Grid2.Rows.Count And Grid2.Rows.Count >= 1 Then
            If Grid2.Rows.Count < 1 Then
                MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Else
                'Emprezamos a mandar la Informacion 
                sId_Vendedor = Grid2.Rows(Grid2.CurrentCell.RowIndex).Cells("Col_Id_Vendedor").Value.ToString

                Dim datRecordset_Det As SqlDataReader

                On Error GoTo ERROR_Renamed

                Barra.Minimum = 0
                Barra.Maximum = 100
                'Codigo ejecutable

                If Len(Trim(CboDeptoConsulta.Text)) = 0 Or UCase(Trim(CboDeptoConsulta.Text)) = "TODOS" Or UCase(Trim(CboDeptoConsulta.Text)) = "TODAS" Then
                    sDepto = ("0")
                Else
                    sDepto = Trim(CStr(CboDeptoConsulta.SelectedValue))
                End If


                Barra.Value = 50
                Me.Cursor = Cursors.WaitCursor
                ' This needs a prior branch click, because lbl_Sucursal and sCliente are whatever
                ' the branch level last stored.
                datRecordset_Det = Conexiones.RPT_SP_VENTAS_X_CLIENTE_1(Me.lbl_Sucursal.Text, sCliente, sId_Vendedor, sDepto, CDate(Format(DpFechaini.Value, "yyyy/MM/dd")), CDate(Format(DpFechaFin.Value, "yyyy/MM/dd")), UCase(Trim(CStr(CboMoneda.SelectedValue))))

                Dim lngContador As Integer = 0
                Grid3.Rows.Clear()
                Barra.Value = 0
                TotLitros = Nothing
                TotPrecio = Nothing

                txtReg.Text = CStr(0)

                If datRecordset_Det.HasRows Then
                    'Añadimos las columnas al grid
                    While datRecordset_Det.Read
                        Barra.Value = 60
                        ' The row order is branch, salesperson id and name, client id and name,
                        ' litres, pieces, amount, and it must match Grid3's columns.
                        Grid3.Rows.Add(Trim(CStr(datRecordset_Det!sucursal)),
                                          Trim(CStr(datRecordset_Det!Id_Vendedor)),
                                          Trim(CStr(datRecordset_Det!Vendedor)),
                                          Trim(CStr(datRecordset_Det!Id_Cliente)),
                                          Trim(CStr(datRecordset_Det!Cliente)),
                                          FormatNumber(datRecordset_Det!Lts, 4),
                                          FormatNumber(datRecordset_Det!Pzas, 4),
                                          FormatNumber(datRecordset_Det!Importe, 4))


                        lngContador = lngContador + 1
                        TotLitros = TotLitros + datRecordset_Det!Lts
                        Barra.Value = 80
                    End While
                End If

                Me.Cursor = Cursors.Default
                txtReg.Text = CStr(lngContador)
                Barra.Value = Barra.Maximum
                txtLitrosTotales.Text = FormatNumber(TotLitros, 2)
                Barra.Value = Barra.Maximum
                Me.Text = My.Application.Info.ProductName & " (" & lngContador & ")" &
                   " Clientes Con Saldo Encontrados "
                datRecordset_Det.Close()
                datRecordset_Det = Nothing
                'fin del codigo ejecutable
                Me.SSTab.SelectTab(Me.Tab3)
                Exit Sub

ERROR_Renamed:
                Me.Cursor = Cursors.Default
                Barra.Value = Barra.Maximum
                If datRecordset_Det IsNot Nothing Then datRecordset_Det.Close()
                datRecordset_Det = Nothing
                MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
            End If
        End If
    End Sub

    Private Sub SSTab_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SSTab.SelectedIndexChanged
        ' Refresh reloads only the branch grid, so it is enabled only while the selected tab
        ' page's TabIndex is 0. The deeper grids reload through clicks in the grid above them.
        If Me.SSTab.SelectedTab.TabIndex <> 0 Then
            cmdRefrescar.Enabled = False
        Else
            cmdRefrescar.Enabled = True
        End If
    End Sub


End Class
