' Shows each client's receivable balance per branch and currency, split into not-yet-due, overdue
' and five overdue-age buckets, with a totals row at the end. Load fills the filter combos. The
' refresh button runs RellenaGrid, which gets its query from EstableceSql, which first calls
' EstablecePeriodos to fill the Periodo fields and the bucket column headers. RellenaGrid runs the
' query on the shared connection, adds one grid row per result row and sums every amount column
' into the Tot fields. Clicking the statement cell of a client row opens that client's statement
' form with the current filters.
Imports System.Data.SqlClient

Public Class frmSaldosClientes

    ''' <summary>
    ''' Each holds a day range as SQL text such as " 1 And 7", placed after BETWEEN in EstableceSql.
    ''' Periodo5 holds only a lower bound, compared with &gt;=.
    ''' </summary>
    Dim Periodo1 As String, Periodo2 As String, Periodo3 As String, Periodo4 As String, Periodo5 As String
    ''' <summary>
    ''' These running totals feed the final totals row and are reset to zero at the start of every
    ''' RellenaGrid.
    ''' </summary>
    Dim TotSaldo As Decimal
    Dim TotSaldoNormal As Decimal
    Dim TotSaldoVencido As Decimal
    Dim TotSaldoxAplicar As Decimal
    Dim TotSaldo1 As Decimal, TotSaldo2 As Decimal, TotSaldo3 As Decimal, TotSaldo4 As Decimal, TotSaldo5 As Decimal
    ''' <summary>
    ''' Set to 0 while Load fills the combos and to 1 once loading has finished.
    ''' </summary>
    Dim iMon As Integer
    ''' <summary>
    ''' Taken from the clicked grid row just before the statement form opens.
    ''' </summary>
    Dim Cliente As String, NombreCliente As String

    ''' <summary>
    ''' The column names here must match the designer's column names, or Grid.Columns throws. Amount
    ''' columns are right-aligned so the figures line up.
    ''' </summary>
    Private Sub FormateaGrid()

        Grid.Columns("Col_deSaldoxAplicar").DefaultCellStyle.BackColor = Color.LightCyan
        Grid.Columns("Col_deSaldo").DefaultCellStyle.BackColor = Color.Yellow
        Grid.Columns("Col_deSaldoNormal").DefaultCellStyle.BackColor = Color.LightGreen
        Grid.Columns("Col_deSaldoVencido").DefaultCellStyle.BackColor = Color.LightPink
        Grid.Columns("Col_deValor1").DefaultCellStyle.BackColor = Color.LightCyan
        Grid.Columns("Col_deValor2").DefaultCellStyle.BackColor = Color.LightGray
        Grid.Columns("Col_deValor3").DefaultCellStyle.BackColor = Color.LightSkyBlue
        Grid.Columns("Col_deValor4").DefaultCellStyle.BackColor = Color.LightSalmon
        Grid.Columns("Col_deValor5").DefaultCellStyle.BackColor = Color.LightCoral

        Grid.Columns("ColCliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Grid.Columns("Col_deSaldoxAplicar").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("Col_deSaldo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("Col_deSaldoNormal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("Col_deSaldoVencido").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("Col_deValor1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("Col_deValor2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("Col_deValor3").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("Col_deValor4").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("Col_deValor5").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

    End Sub


    ''' <summary>
    ''' The grid is styled before the combos are filled. Setting CboPeriodosConsulta.SelectedIndex
    ''' raises its SelectedIndexChanged handler, which sets the first bucket headers.
    ''' </summary>
    Private Sub frmSaldosClientes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        VOficina.btnMostrar(cmdRefrescar)
        iMon = 0
        FormateaGrid()

        pubRellenarCboSucursales(CboSucursalConsulta, True, Glb_TipoSucursales_Clientes)

        CboPeriodosConsulta.SelectedIndex = 0
        CboTipoClientesConsulta.SelectedIndex = 0
        CboOrdenConsulta.SelectedIndex = 0

        pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        ' MXN is the default currency and is expected to be a key in the MONEDA catalog.
        CboMoneda.SelectedValue = "MXN"
        iMon = 1

    End Sub

    ''' <summary>
    ''' Any error while setting the heights is ignored, so a failed resize never interrupts the
    ''' user.
    ''' </summary>
    Private Sub frmSaldosClientes_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        On Error Resume Next

        SSTab.Height = Me.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 30

    End Sub

    Private Sub CmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click

        RellenaGrid()

    End Sub

    ''' <summary>
    ''' Maps the period name to five overdue-day ranges. For example, under MENSUAL an invoice 45
    ''' days overdue falls in " 31 And 60" and is counted in Saldo2. Unrecognized names get the same
    ''' ranges as SEMANAL.
    ''' </summary>
    Private Sub EstablecePeriodos(ByVal Periodos As String)

        Select Case Trim(UCase(Periodos))
            Case "SEMANAL"
                Periodo1 = " 1 And 7"
                Periodo2 = " 8 And 15"
                Periodo3 = " 16 And 23"
                Periodo4 = " 24 And 30"
                Periodo5 = " 31 "

            Case "DECENAL"
                Periodo1 = " 1 And 10"
                Periodo2 = " 11 And 20"
                Periodo3 = " 21 And 30"
                Periodo4 = " 31 And 40"
                Periodo5 = " 41 "

            Case "QUINCENAL"
                Periodo1 = " 1 And 15"
                Periodo2 = " 16 And 30"
                Periodo3 = " 31 And 60"
                Periodo4 = " 61 And 90"
                Periodo5 = " 91 "

            Case "MENSUAL"
                Periodo1 = " 1 And 30"
                Periodo2 = " 31 And 60"
                Periodo3 = " 61 And 90"
                Periodo4 = " 91 And 120"
                Periodo5 = " 121 "

            Case Else
                Periodo1 = " 1 And 7"
                Periodo2 = " 8 And 15"
                Periodo3 = " 16 And 23"
                Periodo4 = " 24 And 30"
                Periodo5 = " 31 "
        End Select

        ' The headers reuse the SQL ranges, so " 31 And 60" shows as " 31 A 60", and the open last
        ' bucket shows as "31 y Mas".
        Col_deValor1.HeaderText = Replace(Periodo1, "And", "A")
        Col_deValor2.HeaderText = Replace(Periodo2, "And", "A")
        Col_deValor3.HeaderText = Replace(Periodo3, "And", "A")
        Col_deValor4.HeaderText = Replace(Periodo4, "And", "A")
        Col_deValor5.HeaderText = Trim(Periodo5) & " y Mas"

    End Sub

    ''' <summary>
    ''' Builds one row per client, branch and currency from Clientes joined to CLI_EdoCta. Every
    ''' amount column is a correlated subquery that sums SaldoDocto over that client's documents in
    ''' the row's currency and branch. COALESCE turns an empty sum into 0, so RellenaGrid never
    ''' reads a null amount.
    ''' </summary>
    Private Function EstableceSql(ByVal Periodos As String) As String
        Dim strSql As String
        EstablecePeriodos(Trim(Periodos))

        strSql = ""
        strSql = strSql & " Select       cta.id_sucursal,     "

        strSql = strSql & " C.ID_Cliente,        "

        strSql = strSql & " C.Nombre,         "

        strSql = strSql & " C.Tipo,           "

        ' Documents with CveDocto 'M' are summed as the amount still to apply. Every amount
        ' subquery counts only the ACTUALIZAD status.
        strSql = strSql & " (Select CoalEsce (Sum(SaldoDocto),0)       "
        strSql = strSql & " From CLI_EdoCta D Where D.Id_Empresa=@Id_Empresa and  D.Id_Cliente = C.Id_Cliente And CveDocto = 'M' " &
            "and c_Moneda=cta.c_Moneda AND id_sucursal=Cta.Id_sucursal And sEstatus IN ('ACTUALIZAD') ) As SaldoxAplicar , "

        ' The total balance sums only 'D' documents, so it equals SaldoNormal plus SaldoVencido.
        strSql = strSql & " (Select CoalEsce (Sum(SaldoDocto),0)"
        strSql = strSql & " From CLI_EdoCta D Where D.Id_Empresa=@Id_Empresa and  D.Id_Cliente = C.Id_Cliente And CveDocto = 'D'  " &
            "and c_Moneda=cta.c_Moneda AND id_sucursal=Cta.Id_sucursal And sEstatus IN ('ACTUALIZAD')) As SaldoTotal ,    "

        ' Not yet due means the due date is today or later, so DATEDIFF is zero or less. An
        ' invoice due today still counts as normal.
        strSql = strSql & " (Select CoalEsce (Sum(SaldoDocto),0) From CLI_EdoCta D Where D.Id_Empresa=@Id_Empresa and  D.Id_Cliente = C.Id_Cliente "
        strSql = strSql & " And FechaVence >= '" & Pub_FechayHora_Str(Date.Today, 2) & "' And DATEDIFF(day, FechaVence ,'" & Pub_FechayHora_Str(Date.Today, 2) & "')    "
        strSql = strSql & " <= 0 And CveDocto = 'D' and c_Moneda=cta.c_Moneda AND id_sucursal=Cta.Id_sucursal And sEstatus IN ('ACTUALIZAD')) As SaldoNormal ,  "

        ' Any 'D' document with a due date before today counts as overdue.
        strSql = strSql & " (Select CoalEsce (Sum(SaldoDocto),0) From CLI_EdoCta D Where D.Id_Empresa=@Id_Empresa and  D.Id_Cliente = C.Id_Cliente                                                           "
        strSql = strSql & " And FechaVence < '" & Pub_FechayHora_Str(Date.Today, 2) & "' And CveDocto = 'D' and c_Moneda=cta.c_Moneda AND id_sucursal=Cta.Id_sucursal And sEstatus IN ('ACTUALIZAD')) As SaldoVencido,                                 "

        ' DATEDIFF(day, FechaVence, today) is the number of days overdue, and it is at least 1
        ' here because FechaVence is before today. With DECENAL, an invoice due 10 days ago gives
        ' 10, which falls in BETWEEN 1 And 10 and is counted in Saldo1.
        strSql = strSql & " (Select CoalEsce (Sum(SaldoDocto),0) From CLI_EdoCta D Where D.Id_Empresa=@Id_Empresa and  D.Id_Cliente = C.Id_Cliente "
        strSql = strSql & " And FechaVence < '" & Pub_FechayHora_Str(Date.Today, 2) & "' And DATEDIFF(day, FechaVence ,'" & Pub_FechayHora_Str(Date.Today, 2) & "')     "
        strSql = strSql & " Between " & Trim(Periodo1) & " And CveDocto = 'D' and c_Moneda=cta.c_Moneda AND id_sucursal=Cta.Id_sucursal And sEstatus IN ('ACTUALIZAD')) As Saldo1 ,  "

        strSql = strSql & " (Select CoalEsce (Sum(SaldoDocto),0) From CLI_EdoCta D Where D.Id_Empresa=@Id_Empresa and  D.Id_Cliente = C.Id_Cliente "
        strSql = strSql & " And FechaVence < '" & Pub_FechayHora_Str(Date.Today, 2) & "' And DATEDIFF(day, FechaVence ,'" & Pub_FechayHora_Str(Date.Today, 2) & "')     "
        strSql = strSql & " Between " & Trim(Periodo2) & " And CveDocto = 'D' and c_Moneda=cta.c_Moneda AND id_sucursal=Cta.Id_sucursal And sEstatus IN ('ACTUALIZAD')) As Saldo2 , "

        strSql = strSql & " (Select CoalEsce (Sum(SaldoDocto),0) From CLI_EdoCta D Where D.Id_Empresa=@Id_Empresa and  D.Id_Cliente = C.Id_Cliente                                                           "
        strSql = strSql & " And FechaVence < '" & Pub_FechayHora_Str(Date.Today, 2) & "' And DATEDIFF(day, FechaVence ,'" & Pub_FechayHora_Str(Date.Today, 2) & "')     "
        strSql = strSql & " Between " & Trim(Periodo3) & " And CveDocto = 'D' and c_Moneda=cta.c_Moneda AND id_sucursal=Cta.Id_sucursal And sEstatus IN ('ACTUALIZAD')) As Saldo3 ,    "

        strSql = strSql & " (Select CoalEsce (Sum(SaldoDocto),0) From CLI_EdoCta D Where D.Id_Empresa=@Id_Empresa and  D.Id_Cliente = C.Id_Cliente "
        strSql = strSql & " And FechaVence < '" & Pub_FechayHora_Str(Date.Today, 2) & "' And DATEDIFF(day, FechaVence ,'" & Pub_FechayHora_Str(Date.Today, 2) & "') "
        strSql = strSql & " Between " & Trim(Periodo4) & " And CveDocto = 'D' and c_Moneda=cta.c_Moneda AND id_sucursal=Cta.Id_sucursal And sEstatus IN ('ACTUALIZAD')) As Saldo4 ,    "

        ' The last bucket takes everything at or above the lower bound. Under QUINCENAL, for
        ' example, a document 200 days overdue is counted here.
        strSql = strSql & " (Select CoalEsce (Sum(SaldoDocto),0) From CLI_EdoCta D Where D.Id_Empresa=@Id_Empresa and  D.Id_Cliente = C.Id_Cliente "
        strSql = strSql & " And FechaVence < '" & Pub_FechayHora_Str(Date.Today, 2) & "' And DATEDIFF(day, FechaVence ,'" & Pub_FechayHora_Str(Date.Today, 2) & "')"
        strSql = strSql & " >=  " & Trim(Periodo5) & "And CveDocto = 'D' and c_Moneda=cta.c_Moneda AND id_sucursal=Cta.Id_sucursal And sEstatus IN ('ACTUALIZAD')) As Saldo5 "

        ' The join can give several CLI_EdoCta rows per client. The Group By below collapses them
        ' into one row per client, branch and currency.
        strSql = strSql & " From  Clientes C "
        strSql = strSql & " Inner Join CLI_EdoCta Cta on Cta.Id_Cliente = C.Id_Cliente"
        strSql = strSql & " Where Cta.Id_Empresa= @Id_Empresa   And C.Tipo='CLIENTE'"

        ' The outer filter also lets in REVOCADO and REFACTURADO rows, but the subqueries count
        ' only ACTUALIZAD. A client whose documents are all revoked therefore shows a row of
        ' zeros.
        strSql = strSql & " And Cta.sEstatus in('ACTUALIZAD','REVOCADO','REFACTURADO') "

        'Moneda
        strSql = strSql & " And Cta.c_Moneda = @Moneda"

        'Cliente
        If txtCliente.Text.Trim().Length > 0 Then
            ' The @Cliente text appears only when a client is entered. RellenaGrid always adds all
            ' four parameters, and a parameter the text doesn't use is simply ignored.
            strSql = strSql & " And C.id_cliente = @Cliente"
        End If


        'Sucursal
        If CboSucursalConsulta.SelectedValue <> 0 Then
            ' A selected value of 0 leaves out the branch filter and lists all branches.
            strSql = strSql & " And Cta.Id_sucursal   = @Sucursal"
        End If


        strSql = strSql & " Group By Cta.Id_Empresa,C.Id_Cliente,cta.id_sucursal, C.Tipo,C.Nombre,cta.c_Moneda"


        ' This filter uses Cargo minus Abono over every joined row, including the revoked and
        ' re-invoiced ones, not the subquery balances.
        If ChkSoloConSaldo.Checked = True Then
            strSql = strSql & " Having (Sum(Cta.Cargo) - Sum(Cta.Abono)) <> 0     "
        End If

        ' Any order choice other than CLIENTE sorts by name, with the client id breaking ties.
        If Trim(CboOrdenConsulta.Text) = "CLIENTE" Then
            strSql = strSql & " Order By C.Id_Cliente Asc , C.Nombre Asc             "
        Else
            strSql = strSql & " Order By Nombre Asc, Cta.Id_Cliente Asc              "
        End If

        Return strSql
    End Function

    ''' <summary>
    ''' The SQL text must be built before the command, because the optional filters decide which
    ''' parameters it references. Glb_cnnServer must already be open. Any runtime error jumps to L0,
    ''' which restores the UI and closes the reader.
    ''' </summary>
    Private Sub RellenaGrid()
        On Error GoTo L0

        Dim strSql As String = ""
        Dim Mdr As SqlDataReader
        Dim Contador As Integer
        Dim Cmd As SqlCommand


        strSql = EstableceSql(Trim(CboPeriodosConsulta.Text))

        Cmd = New SqlClient.SqlCommand(strSql, Glb_cnnServer)
        ' Concatenating with "" sends the company id as a string.
        Cmd.Parameters.AddWithValue("@Id_Empresa", "" & Glb_Id_Empresa)
        Cmd.Parameters.AddWithValue("@Moneda", Trim(CboMoneda.SelectedValue))
        Cmd.Parameters.AddWithValue("@Cliente", txtCliente.Text.Trim())
        Cmd.Parameters.AddWithValue("@Sucursal", CboSucursalConsulta.Text.Trim())
        Mdr = Cmd.ExecuteReader
        Contador = 0


        Cursor = Cursors.WaitCursor
        Grid.Rows.Clear()


        Barra.Value = 0


        TotSaldoxAplicar = 0
        TotSaldo = 0
        TotSaldoNormal = 0
        TotSaldoVencido = 0
        TotSaldo1 = 0
        TotSaldo2 = 0
        TotSaldo3 = 0
        TotSaldo4 = 0
        TotSaldo5 = 0


        If Mdr.HasRows = True Then
            Do While Mdr.Read
                ' The progress bar's Maximum grows one step ahead of Value. After row n, Contador
                ' and Value are n and Maximum is n+1, so Value never goes past Maximum.
                Barra.Value = Contador
                ' Values must follow the grid's column order: branch, the "EdoCta" link text,
                ' client, name, then the nine amounts in the same order as the SQL aliases.
                Grid.Rows.Add(Trim(Mdr("Id_Sucursal")), "EdoCta", Trim(Mdr("Id_Cliente")), Trim(Mdr("Nombre")), FormatNumber(Mdr("SaldoxAplicar"), 2),
                              FormatNumber(Mdr("SaldoTotal"), 2), FormatNumber(Mdr("SaldoNormal"), 2), FormatNumber(Mdr("SaldoVencido"), -1),
                              FormatNumber(Mdr("Saldo1"), 2), FormatNumber(Mdr("Saldo2"), 2), FormatNumber(Mdr("Saldo3"), 2), FormatNumber(Mdr("Saldo4"), 2), FormatNumber(Mdr("Saldo5"), 2))


                Contador = Contador + 1

                ' Each total adds the raw column value, not the formatted text. The subqueries
                ' never return null, so the sums stay numeric.
                TotSaldoxAplicar = TotSaldoxAplicar + Mdr("SaldoxAplicar")
                TotSaldo = TotSaldo + Mdr("SaldoTotal")
                TotSaldoNormal = TotSaldoNormal + Mdr("SaldoNormal")
                TotSaldoVencido = TotSaldoVencido + Mdr("SaldoVencido")
                TotSaldo1 = TotSaldo1 + Mdr("Saldo1")
                TotSaldo2 = TotSaldo2 + Mdr("Saldo2")
                TotSaldo3 = TotSaldo3 + Mdr("Saldo3")
                TotSaldo4 = TotSaldo4 + Mdr("Saldo4")
                TotSaldo5 = TotSaldo5 + Mdr("Saldo5")

                Barra.Value = Barra.Value + 1
                Barra.Maximum = Contador + 1

            Loop
        End If

        Cursor = Cursors.Default

        Barra.Value = Barra.Maximum

        ' The totals row is always added last, even when there were no rows. The cell-click
        ' handler depends on this, since it skips the last row.
        Grid.Rows.Add("", "", "", "", FormatNumber(TotSaldoxAplicar, 2), FormatNumber(TotSaldo, 2), FormatNumber(TotSaldoNormal, 2), FormatNumber(TotSaldoVencido, 2),
                    FormatNumber(TotSaldo1, 2), FormatNumber(TotSaldo2, 2), FormatNumber(TotSaldo3, 2), FormatNumber(TotSaldo4, 2), FormatNumber(TotSaldo5, 2))

        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow

        Barra.Value = Barra.Maximum
        ' Contador counts client rows only. The totals row is not included.
        Me.Text = My.Application.Info.ProductName & " (" & Contador & ") Clientes Con Saldo Encontrados "

        Mdr.Close()
        Mdr = Nothing

        Exit Sub

' The reader must be closed here, or the shared connection would stay busy and the next query on
' it would fail.
L0:
        Cursor = Cursors.Default

        Barra.Value = Barra.Maximum
        If Mdr IsNot Nothing AndAlso Not Mdr.IsClosed Then Mdr.Close()
        Mdr = Nothing

        MsgBox(Err.Description, , "Error ( RellenaGrid )")

    End Sub

    Private Sub BtnExporta_a_Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExporta_a_Excel.Click
        ' Only a Yes answer exports, and the export sends the grid as it stands, totals row
        ' included.
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Grid)
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSalir.Click

        Reset()

        Me.Close()

    End Sub

    ''' <summary>
    ''' Changing the period renames the bucket headers at once. The query still rebuilds the ranges
    ''' at the next refresh.
    ''' </summary>
    Private Sub CboPeriodosConsulta_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboPeriodosConsulta.SelectedIndexChanged
        EstablecePeriodos(Trim(CboPeriodosConsulta.Text))
    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

        ' Only clicks in the statement column open a form, and the last row is excluded because it
        ' holds the totals.
        If Grid.Columns(e.ColumnIndex).Name.Trim.ToUpper = "COLESTADOCUENTA" And Grid.CurrentCell.RowIndex < Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then
            If Grid.Rows.Count < 1 Then
                MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
                Exit Sub
            End If

            Cliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCliente").Value.ToString
            NombreCliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColNombreCliente").Value.ToString
            Dim Frm As New frmEdoCuentaCliente

            Frm.Text = "(" & Trim(Cliente) & ")(" & Trim(NombreCliente) & ")"
            ' The statement form opens as a maximized child of the main window. It gets the
            ' client, the currency text, the branch text and the history option from this form.
            Frm.MdiParent = MdiPrincipal
            Frm.WindowState = FormWindowState.Maximized
            Frm.txtCliente.Text = Cliente
            Frm.txtNombreCliente.Text = NombreCliente
            Frm.CboMoneda.Text = CboMoneda.Text
            Frm.txtSuc.Text = CboSucursalConsulta.Text
            Frm.ChkHistorial.Checked = True
            Frm.Show()

        End If

    End Sub

    Private Sub txtCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCliente.TextChanged
        ' Anything non-numeric is wiped as it is typed, but an empty box is allowed so the client
        ' filter can be cleared.
        If Not IsNumeric(txtCliente.Text) And Trim(txtCliente.Text) <> "" Then txtCliente.Text = ""
    End Sub

    Private Sub TxtCliente_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCliente.GotFocus
        pubResalta(txtCliente)
    End Sub

    Private Sub TxtCliente_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCliente.KeyDown
        ' Enter pads the number to four digits, so "25" becomes "0025", and moves focus to the
        ' search button. Moving focus then fires LostFocus, which pads the number again to six
        ' digits as "000025".
        If IsNumeric(txtCliente.Text) AndAlso (e.KeyCode = Keys.Enter And IsNumeric(txtCliente.Text)) Then
            txtCliente.Text = String.Format("{0:0000}", CInt(txtCliente.Text))
            BtnBuscarCliente.Focus()
        End If

    End Sub


    Private Sub TxtCliente_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCliente.KeyPress
        ' Marking Enter as handled stops the key from being processed as input after KeyDown has
        ' acted on it.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then e.Handled = True
    End Sub

    Private Sub TxtCliente_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCliente.LostFocus
        ' Non-numeric text clears both the id and the name. A numeric id is padded to six digits,
        ' and the extra "CLIENTE" argument has no placeholder, so it doesn't affect the result.
        If Not IsNumeric(txtCliente.Text) Then
            txtCliente.Text = "" : txtNombreCliente.Text = ""
        Else
            txtCliente.Text = String.Format("{0:000000}", CInt(txtCliente.Text), "CLIENTE")
            ' The name is read from Glb_NombreCliente right after this call, so the call is
            ' expected to fill that global.
            CLI_SP_TraerDatosxCliente(Trim(txtCliente.Text))
            txtNombreCliente.Text = Glb_NombreCliente
        End If
    End Sub

    Private Sub BtnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscarCliente.Click
        ' Errors are ignored here, so a closed or failed selection dialog just leaves whatever the
        ' globals already hold.
        On Error Resume Next

        frmSelCliente.ShowDialog()

        ' The chosen client comes back through globals set by the modal dialog. Assigning the text
        ' also runs the numeric check in txtCliente_TextChanged.
        txtCliente.Text = Glb_IdCliente
        txtNombreCliente.Text = Glb_NombreCliente
        cmdRefrescar.Focus()

    End Sub

    Private Sub Grid_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs) Handles Grid.SortCompare
        ' Sorting is delegated to the shared OrdenaGrid comparer, so the amount columns are not
        ' sorted only as plain text.
        OrdenaGrid(sender, e)
    End Sub
End Class
