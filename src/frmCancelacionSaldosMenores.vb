Public Class frmCancelacionSaldosMenores
    ''' <summary>
    ''' Runs the query, rebuilds the grid one row per record and keeps four running totals that are
    ''' written to the text boxes after the loop.
    ''' </summary>
    Private Sub RellenaGrid()
        Dim Rekk As SqlClient.SqlDataReader '' DECLARACION TIPO RECORD SET
        Dim CteConsulta As String = ""
        ' Stays 0 when neither radio button is checked.
        Dim TipoBusq As Integer
        Dim TotCargoSaldo As Decimal = 0.0
        Dim TotAbonoSaldo As Decimal = 0.0
        Dim TotCargo As Decimal = 0.0
        Dim TotAbono As Decimal = 0.0
        Dim TipoMovtos As String


        ' Blank or whitespace-only text sends "0" in place of a client id.
        If Len(Trim(TxtClienteConsulta.Text)) = 0 Then
            CteConsulta = "0"
        Else
            CteConsulta = TxtClienteConsulta.Text
        End If

        ' The compare is trimmed and case-insensitive, so " todas " also maps to "0".
        If Trim(UCase(CboSucursalConsulta.Text)) = "TODOS" Or Trim(UCase(CboSucursalConsulta.Text)) = "TODAS" Or Trim(UCase(CboSucursalConsulta.Text)) = "0" Then
            TipoMovtos = "0"
        Else
            TipoMovtos = CboSucursalConsulta.Text
        End If
        If rbCargos.Checked = True Then
            TipoBusq = 1
        End If

        If rbAbonos.Checked = True Then
            TipoBusq = 2
        End If

        Rekk = Conexiones.CLI_SP_MUESTRA_SALDOSMENORES(TipoMovtos, CteConsulta, DpFechaIni.Value, DpFechaFin.Value, cboMonedaConsulta.SelectedValue, TipoBusq)

        Dim Contador As Integer = 0

        ' The Finally block closes the reader even when a row fails to format or convert.
        Try
        Me.Cursor = Cursors.WaitCursor
        GridLibros.Rows.Clear()
        Barra.Value = 0
        GridLibros.Rows.Clear()
        If Rekk.HasRows = True Then
            Do While Rekk.Read
                ' Value is raised before Maximum on every row, yet never passes it: after the
                ' third row Contador is 3, Value 3 and Maximum 4.
                Barra.Value = Contador
                ' Dates show as dd/MM/yyyy and the three amounts with two decimals.
                GridLibros.Rows.Add(Trim(Rekk.Item("Id_Sucursal")), Trim(Rekk.Item("Cve_Documento")), Format(Rekk.Item("Fecha"), "dd/MM/yyyy"),
                                    Rekk.Item("Id_Cliente"), Rekk.Item("Cliente"), FormatNumber(Rekk.Item("Cargo"), 2), FormatNumber(Rekk.Item("Abono"), 2), FormatNumber(Rekk.Item("SaldoDocto"), 2))
                Contador += 1
                TotCargo += Rekk.Item("Cargo")
                TotAbono += Rekk.Item("Abono")
                Barra.Value = Barra.Value + 1
                Barra.Maximum = Contador + 1

                ' A row with both Cargo and Abono above zero adds its SaldoDocto to both balance
                ' totals and keeps the orange colors, because the Abono block runs second.
                If Rekk.Item("Cargo") > 0 Then
                    TotCargoSaldo += Rekk.Item("SaldoDocto")
                    GridLibros.Rows(GridLibros.Rows.Count - 1).DefaultCellStyle.BackColor = Color.MintCream
                    GridLibros.Rows(GridLibros.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkGreen
                End If

                If Rekk.Item("Abono") > 0 Then
                    TotAbonoSaldo += Rekk.Item("SaldoDocto")
                    GridLibros.Rows(GridLibros.Rows.Count - 1).DefaultCellStyle.BackColor = Color.OldLace
                    GridLibros.Rows(GridLibros.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkOrange
                End If
                ' The balance cell is highlighted on every row, whatever its type.
                GridLibros.Rows(GridLibros.Rows.Count - 1).Cells("ColSaldo").Style.BackColor = Color.Yellow
                GridLibros.Rows(GridLibros.Rows.Count - 1).Cells("ColSaldo").Style.ForeColor = Color.Maroon
            Loop
        End If
        Finally
            Rekk.Close()
        End Try

        ' Totals are shown even when no rows came back, as 0.00.
        Txt_CargosSaldo.Text = FormatNumber(TotCargoSaldo, 2)
        Txt_AbonosSaldo.Text = FormatNumber(TotAbonoSaldo, 2)
        Txt_TotCargos.Text = FormatNumber(TotCargo, 2)
        Txt_TotAbonos.Text = FormatNumber(TotAbono, 2)

        Me.Cursor = Cursors.Default
        ' Fills the bar once loading ends.
        Barra.Value = Barra.Maximum
        ' The window title carries the number of rows loaded.
        Me.Text = My.Application.Info.ProductName & " (" & Contador & ")" & " Registros Encontrados "
    End Sub

    Private Sub CmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSalir.Click
        Close()
    End Sub

    Private Sub frmConciliacionAuto_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        pubRellenarCboSucursales(CboSucursalConsulta, True, Glb_TipoSucursales_Contabilidad)
        ' Start date is the first day of the current month.
        DpFechaIni.Value = DateSerial(Year(Date.Today), Month(Date.Today), 1)
        ' End date is yesterday, formatted to text and converted back to a date. On the first of a
        ' month this puts the end date in the previous month, before the start date.
        DpFechaFin.Value = Format(DateAdd(DateInterval.Day, -1.00, Date.Today), "yyyy/MM/dd")

        rbCargos.Checked = True
        pubRellenarCboCatalogos(cboMonedaConsulta, "MONEDA", False)
    End Sub

    Private Sub FrameConsultas_Enter(sender As Object, e As EventArgs) Handles FrameConsultas.Enter

    End Sub

    Private Sub TxtClienteConsulta_TextChanged(sender As Object, e As EventArgs) Handles TxtClienteConsulta.TextChanged

    End Sub

    ''' <summary>
    ''' Errors are ignored, so the name box takes whatever Glb_NombreCliente holds after the lookup.
    ''' </summary>
    Private Sub TxtClienteConsulta_LostFocus(sender As Object, e As EventArgs) Handles TxtClienteConsulta.LostFocus
        On Error Resume Next
        If TxtClienteConsulta.Text.Trim.Length > 0 Then
            CLI_SP_TraerDatosxCliente(Trim(TxtClienteConsulta.Text))
            TxtNombreClienteConsulta.Text = Glb_NombreCliente
        End If
    End Sub

    ''' <summary>
    ''' After the selection dialog closes, the id and name are read from the globals, and focus
    ''' moves to the refresh button.
    ''' </summary>
    Private Sub BtnBuscaClienteConsulta_Click(sender As Object, e As EventArgs) Handles BtnBuscaClienteConsulta.Click
        On Error Resume Next
        frmSelCliente.ShowDialog()
        TxtClienteConsulta.Text = Glb_IdCliente
        TxtNombreClienteConsulta.Text = Glb_NombreCliente
        CmdRefrescar.Focus()
    End Sub

    Private Sub frmCancelacionSaldosMenores_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        On Error Resume Next

        ' The tab fills the form's width, and the grid takes half the tab's width less 20,
        ' anchored at the tab's origin.
        SSTab.Width = Me.Width
        SSTab.Height = Me.Height - FrameConsultas.Height - 40

        GridLibros.Visible = True
        GridLibros.Height = SSTab.Height - 40
        GridLibros.Width = (SSTab.Width / 2) - 20
        GridLibros.Location = New System.Drawing.Point(0, 0)
    End Sub

    Private Sub rbCargos_CheckedChanged(sender As Object, e As EventArgs) Handles rbCargos.CheckedChanged

    End Sub

    ''' <summary>
    ''' Cancels the balances matching the same filters the grid uses. The grid is not reloaded
    ''' afterwards.
    ''' </summary>
    Private Sub Cmd_Conciliar_Click(sender As Object, e As EventArgs) Handles Cmd_Conciliar.Click
        Dim CteConsulta As String = ""
        Dim TipoMovtos As String
        Dim Moneda As String

        If Len(Trim(TxtClienteConsulta.Text)) = 0 Then
            CteConsulta = "0"
        Else
            CteConsulta = TxtClienteConsulta.Text
        End If

        Moneda = cboMonedaConsulta.SelectedValue

        If Trim(UCase(CboSucursalConsulta.Text)) = "TODOS" Or Trim(UCase(CboSucursalConsulta.Text)) = "TODAS" Or Trim(UCase(CboSucursalConsulta.Text)) = "0" Then
            TipoMovtos = "0"
        Else
            TipoMovtos = CboSucursalConsulta.Text
        End If

        Dim Importe As Double
        Dim TipoBusq As Integer

        If rbCargos.Checked = True Then
            TipoBusq = 1
        End If

        If rbAbonos.Checked = True Then
            TipoBusq = 2
        End If

        ' An empty exchange-rate box sends 1.00. Any other text is converted implicitly to Double;
        ' text that is not numeric is refused with a message, because this handler has no error trap.
        If Len(Trim(txtTipoCambio.Text)) <= 0 Then
            Importe = 1.00
        ElseIf Not IsNumeric(txtTipoCambio.Text) Then
            MsgBox("Tipo de cambio no valido", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Cancelacion Saldos Menores")
            Exit Sub
        Else
            Importe = txtTipoCambio.Text
        End If

        ' A return value of 0 counts as success; any other value shows the error message.
        If CLI_SP_CANCELA_SALDOSMENORES(TipoMovtos, CteConsulta, DpFechaIni.Value, DpFechaFin.Value, Moneda, Importe, TipoBusq) = 0 Then
            MsgBox("Saldos Menores han sido cancelados satisfactoriamente", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Cancelacion Saldos Menores")
        Else
            MsgBox("Error al intentar Cancelar los Saldos menores ,revise su informacion e intente nuevamente", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Cancelacion Saldos Menores")
        End If
    End Sub
End Class
