' Shows one customer's account-statement history and lets the user review, apply and cancel
' balance applications. Entering or picking a customer calls CLI_SP_TraerDatosxCliente, which
' fills global values; CargaDatosCliente then copies those values into the header text boxes. The
' refresh button builds a filtered query in EstableceSql, and RellenaGrid loads its rows into Grid
' with colors for status, document kind and balance. Clicking the application column switches to
' the second tab, where TraerApliaciones lists that document's application rows.
' iAccionHistorialCli selects the tab mode, iSelectTab lets only ResetTABS change tabs, and iMon
' blocks data loading until Load has finished.
Imports System.Data.Sql
Imports System.Data.SqlClient
Public Class frmHistorialCliente

    ''' <summary>
    ''' Each holds a day-range text fragment such as " 1 And 7", set by EstablecePeriodos; the fifth
    ''' holds only an open-ended starting day.
    ''' </summary>
    Dim Periodo1 As String
    Dim Periodo2 As String
    Dim Periodo3 As String
    Dim Periodo4 As String
    Dim Periodo5 As String

    Dim TotSaldo As Decimal
    Dim TotSaldoNormal As Decimal
    Dim TotSaldoVencido As Decimal
    Dim TotSaldo1 As Decimal
    Dim TotSaldo2 As Decimal
    Dim TotSaldo3 As Decimal
    Dim TotSaldo4 As Decimal
    Dim TotSaldo5 As Decimal

    Dim SaldoActual As Decimal
    Dim LimiteCredito As Decimal
    Dim CreditoDisponible As Decimal

    ''' <summary>
    ''' One-shot pass for SSTab_Selecting: ResetTABS sets it to 1 just before SelectTab, and the
    ''' first Selecting event sets it back to 0, so tab clicks by the user are cancelled.
    ''' </summary>
    Dim iSelectTab As Integer
    ''' <summary>
    ''' Tab mode read by ResetTABS: 0 shows the documents tab with filters, 1 shows the applications
    ''' tab.
    ''' </summary>
    Dim iAccionHistorialCli As Integer
    ''' <summary>
    ''' Stays 0 while Load fills and sets CboMoneda, so SelectedValueChanged and
    ''' TxtCliente_LostFocus do not load customer data during setup; set to 1 at the end of Load.
    ''' </summary>
    Dim iMon As Integer

    ''' <summary>
    ''' Aligns amount columns right and key, date and day columns center; each name must exist among
    ''' Grid's columns or the lookup throws.
    ''' </summary>
    Private Sub FormateaGrid()

        Grid.Columns("Col_Cargo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("Col_Abono").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("Col_Importe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("Col_Iva").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("Col_SaldoDocto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("Col_DiasVencidos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("Col_SaldoVencido").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("Col_CveDocto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("Col_Fecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("Col_FechaVence").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

    End Sub
    Private Sub frmHistorialCliente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        iMon = 0
        VOficina.btnMostrar(cmdRefrescar)


        ' Opens the date-range filter 30 days back; DpFechaFin keeps whatever value it already
        ' has.
        DpFechaIni.Value = System.DateTime.Today.AddDays(-30)

        FormateaGrid()

        ' Insert at index 1 throws unless CmbMes already holds one item at index 0, so the month
        ' names sit at indexes 1 to 12 and SelectedIndex equals the month number; for March,
        ' Month(Date.Now) = 3 selects "MARZO", and EstableceSql uses that same 3 in its month
        ' filter.
        CmbMes.Items.Insert(1, "ENERO")
        CmbMes.Items.Insert(2, "FEBRERO")
        CmbMes.Items.Insert(3, "MARZO")
        CmbMes.Items.Insert(4, "ABRIL")
        CmbMes.Items.Insert(5, "MAYO")
        CmbMes.Items.Insert(6, "JUNIO")
        CmbMes.Items.Insert(7, "JULIO")
        CmbMes.Items.Insert(8, "AGOSTO")
        CmbMes.Items.Insert(9, "SEPTIEMBRE")
        CmbMes.Items.Insert(10, "OCTUBRE")
        CmbMes.Items.Insert(11, "NOVIEMBRE")
        CmbMes.Items.Insert(12, "DICIEMBRE")

        CmbMes.SelectedIndex = Month(Date.Now)
        ' EstableceSql reads this text with Val when filtering by year.
        CmbEjercicio.Text = Year(Date.Now)

        ' EstableceSql treats a SelectedValue of 0 in this combo as no branch filter.
        Call pubRellenarCboSucursales(CboSucursalConsulta, True, Glb_TipoSucursales_Clientes)

        iAccionHistorialCli = 0
        ' Mode 0 puts the form on the documents tab with the filters visible.
        Call ResetTABS()

        Call pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)

        ' Setting MXN raises SelectedValueChanged, but iMon is still 0 here, so CargaDatosCliente
        ' is not called until the next line enables it.
        CboMoneda.SelectedValue = "MXN"
        iMon = 1

        ' If the documents tab was already selected, Selecting never fired to clear the flag
        ' ResetTABS set, so it is cleared here to keep the user from switching tabs with one
        ' click.
        iSelectTab = 0

    End Sub
    Private Sub frmHistorialCliente_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        On Error Resume Next

        ' The tab control takes the form height left after both frames and a 40-pixel margin; any
        ' error from this assignment is ignored and the old size stays.
        SSTab.Height = Me.Height - FrameAcciones.Height - FrameDatos.Height - 40

    End Sub
    ''' <summary>
    ''' Builds the document query as text. Customer and folio are SQL parameters bound in
    ''' RellenaGrid, while company, branch, currency, dates, year and month are concatenated into
    ''' the string. The caller must open the connection; this function only returns text.
    ''' </summary>
    Private Function EstableceSql() As String
        Dim Busca As String = ""

        Busca = Busca & " Select Cta.id_sucursal, Cta.sEstatus AS Estatus,Cta.TipoDoc,cta.Serie,cta.numero,cta.Fecha,cta.Cve_Documento,"
        Busca = Busca & " cta.Cargo,cta.abono,cta.SaldoDocto,cta.Concepto,coalesce(cta.Referencia,'') as Referencia,"
        Busca = Busca & " cta.importe,cta.iva,cta.total,cta.moneda,cta.tcambio,cta.CveDocto ,"
        Busca = Busca & " COALESCE(SerieFiscal,'') as SerieFiscal,COALESCE(FechaVence,Fecha) as Vence, "
        ' Days from today to the due date: a document due in 5 days gives 5, one due 10 days ago
        ' gives -10, and a missing due date compares today with today and gives 0.
        Busca = Busca & " DateDiff( Day,  GetDate (), COALESCE(FechaVence,GetDate ())) As DiasVence , "
        ' Counts active (estatus=1) application rows: a 'D' document matches on Cve_Documento, and
        ' any other kind matches on Cve_Aplico, the document that did the applying.
        Busca = Busca & " Case when Cta.cvedocto='D' THEN "
        Busca = Busca & " (Select Count(*) from Cliaplicacion where Cve_Documento=Cta.Cve_Documento and estatus=1) "
        Busca = Busca & " Else "
        Busca = Busca & " (Select Count(*) from Cliaplicacion where Cve_Aplico=Cta.Cve_Documento and estatus=1) "
        Busca = Busca & " End as NumAplicaciones,"
        Busca = Busca & "  coalesce(Ser.TipoServicio,'')as TipoServicio,Coalesce(Cta.MovimientoTaller,'') as MovimientoTaller,Coalesce(Cta.Caso,'') as Caso"
        Busca = Busca & " From  CLI_EdoCta Cta                                "
        ' A left join keeps documents that have no workshop movement, and the coalesces give those
        ' rows empty strings.
        Busca = Busca & " Left Join   RecepcionMaquinaria Ser on Ser.Movimiento =Cta.MovimientoTaller "
        Busca = Busca & " Where Cta.sEstatus not in ('CAPTURA','ELIMINADO') "

        Busca = Busca & " and Cta.Id_Empresa ='" & Trim(Glb_Id_Empresa) & "'"
        Busca = Busca & " And Cta.Id_Cliente = @Id_Cliente   "

        ' Filter choices: rbtn1 adds nothing, rbtn2 keeps open balances, rbtn3 keeps only 'M',
        ' rbtn4 keeps only 'D', rbtn5 keeps open balances that are not 'D', and rbtn6 keeps open
        ' balances that are not 'M'; the trailing spaces after @Id_Cliente separate these
        ' fragments.
        If Not rbtn1.Checked Then
            If rbtn2.Checked Then
                Busca = Busca & "AND   saldodocto  <> 0 "
            ElseIf rbtn3.Checked Then
                Busca = Busca & "AND  cvedocto  = 'M' "
            ElseIf rbtn4.Checked Then
                Busca = Busca & "AND   cvedocto  = 'D'"
            ElseIf rbtn5.Checked Then
                Busca = Busca & "AND saldodocto <> 0 AND   cvedocto  <> 'D' "
            ElseIf rbtn6.Checked Then
                Busca = Busca & "AND saldodocto <> 0 AND   cvedocto  <> 'M' "
            End If
        End If

        ' rbtnOpt2 covers whole days from the start of the first date to 23:59:59 of the last;
        ' rbtnOpt3 filters by year and month; rbtnOpt1 adds no date condition.
        If rbtnOpt2.Checked Then
            Busca = Busca & " And Cta.Fecha >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00'"
            Busca = Busca & " And Cta.Fecha <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59'"
        ElseIf rbtnOpt3.Checked Then
            Busca = Busca & " And year(Cta.Fecha) = " & Val(CmbEjercicio.Text)
            Busca = Busca & " And month(Cta.Fecha) = " & CmbMes.SelectedIndex
        End If
        ' Substring match on the folio: "12" matches "A120" and "312".
        If Len(Trim(txtFolio.Text)) > 0 Then
            Busca = Busca & " And Cta.Numero like '%' + @Folio + '%'"
        End If
        ' A nonzero value filters on the combo's displayed text, not on its SelectedValue.
        If CboSucursalConsulta.SelectedValue <> 0 Then
            Busca = Busca & " And Cta.Id_sucursal   = '" & CboSucursalConsulta.Text.Trim & "'"
        End If

        ' The currency filter is always applied, so only documents in the selected currency are
        ' listed.
        Busca = Busca & " and cta.c_moneda='" & CboMoneda.SelectedValue & "'"

        Busca = Busca & " Order By Cta.Fecha Asc   "

        EstableceSql = Busca

    End Function
    ''' <summary>
    ''' Maps a period name, ignoring case and surrounding spaces, to five day-range fragments. "
    ''' quincenal" gives 1-15, 16-30, 31-60, 61-90 and 91 onward. Any unknown name falls back to the
    ''' weekly ranges.
    ''' </summary>
    Private Sub EstablecePeriodos(ByVal Periodos As String)

        Select Case Trim(UCase(Periodos))

            Case "SEMANAL"   'Semanal =
                Periodo1 = " 1 And 7"
                Periodo2 = " 8 And 15"
                Periodo3 = " 16 And 23"
                Periodo4 = " 24 And 30"
                Periodo5 = " 31 "


            Case "DECENAL"   'Decenal = 
                Periodo1 = " 1 And 10"
                Periodo2 = " 11 And 20"
                Periodo3 = " 21 And 30"
                Periodo4 = " 31 And 40"
                Periodo5 = " 41 "

            Case "QUINCENAL"   'Quincenal = 
                Periodo1 = " 1 And 15"
                Periodo2 = " 16 And 30"
                Periodo3 = " 31 And 60"
                Periodo4 = " 61 And 90"
                Periodo5 = " 91 "

            Case "MENSUAL"   'Mensual =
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


    End Sub
    ''' <summary>
    ''' Runs the EstableceSql query on Glb_cnnServer and rebuilds Grid with one row per document, in
    ''' date order. On any error it jumps to L0, which restores the cursor, closes the reader and
    ''' shows the message.
    ''' </summary>
    Public Sub RellenaGrid()
        On Error GoTo L0

        Dim Busca As String = ""
        Busca = EstableceSql()

        Dim cmd As SqlCommand = New SqlCommand(Busca, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Cliente", Trim(TxtCliente.Text))
        cmd.Parameters.AddWithValue("@Folio", txtFolio.Text.Trim)
        Dim rs As SqlDataReader

        ' SqlConnection allows only one open reader unless MARS is enabled, which is why both the
        ' normal path and L0 close this reader.
        rs = cmd.ExecuteReader

        Dim I As Integer
        Dim iDiasVencidos As Integer
        Dim dSaldoVencido As Decimal

        dSaldoVencido = 0
        iDiasVencidos = 0

        I = 0
        Cursor = Cursors.WaitCursor

        Grid.Rows.Clear()

        Barra.Value = 0

        If rs.HasRows = True Then

            While rs.Read

                ' A document not yet due (DiasVence > 0) shows 0 overdue balance and 0 days.
                ' Otherwise the balance and the day count are copied: a balance of 500 due 10 days
                ' ago shows 500.00 and -10, and a document due today counts as overdue with 0
                ' days.
                If rs.Item("DiasVence") > 0 Then
                    dSaldoVencido = 0
                    iDiasVencidos = 0
                Else
                    dSaldoVencido = rs.Item("SaldoDocto")
                    iDiasVencidos = rs.Item("DiasVence")
                End If

                ' Values are positional and must follow Grid's column order. The last amount is
                ' the total converted by the exchange rate: 100 × 17.50 = 1,750.00.
                Grid.Rows.Add(rs.Item("Id_Sucursal"),
                                Trim(rs.Item("TipoDoc")),
                                Trim(rs.Item("Serie")),
                                Trim(rs.Item("SerieFiscal")),
                                Trim(rs.Item("numero")),
                                Format(rs.Item("Fecha"), "dd/MMM/yyyy"),
                                Trim(rs.Item("TipoServicio")),
                                Trim(rs.Item("MovimientoTaller")),
                                Trim(rs.Item("Caso")),
                                Trim(rs.Item("Cve_Documento")),
                                FormatNumber(rs.Item("Cargo"), 2),
                                FormatNumber(rs.Item("Abono"), 2),
                                FormatNumber(rs.Item("SaldoDocto"), 2),
                                rs.Item("NumAplicaciones"),
                                Trim(rs.Item("Concepto")),
                                Trim(rs.Item("Referencia")),
                                Format(rs.Item("Vence"), "dd/MMM/yyyy"),
                                FormatNumber(dSaldoVencido, 2),
                                FormatNumber(iDiasVencidos, 0),
                                FormatNumber(rs.Item("importe"), 2),
                                FormatNumber(rs.Item("iva"), 2),
                                FormatNumber(rs.Item("Total"), 2),
                                rs.Item("moneda").ToString.Trim.ToUpper,
                                FormatNumber(rs.Item("tcambio"), 2),
                                FormatNumber(rs.Item("Total") * rs.Item("tcambio"), 2),
                                Trim(rs.Item("CveDocto").ToString.ToUpper))
                Barra.Value = I
                I = I + 1
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1

                ' Status colors take precedence. A row gets the yellow or green color for its kind
                ' ('D' or 'M') only when its status is none of CANCELADO, REVOCADO, FACTURADO or
                ' REFACTURADO.
                If rs.Item("ESTATUS").ToString.Trim.ToUpper = "CANCELADO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Black
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                ElseIf rs.Item("ESTATUS").ToString.Trim.ToUpper = "REVOCADO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Maroon
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                ElseIf rs.Item("ESTATUS").ToString.Trim.ToUpper = "REFACTURADO" Or _
                        rs.Item("ESTATUS").ToString.Trim.ToUpper = "FACTURADO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.IndianRed
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White

                ElseIf rs.Item("CveDocto").ToString.Trim.ToUpper = "D" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                ElseIf rs.Item("CveDocto").ToString.Trim.ToUpper = "M" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGreen
                End If

                ' Negative balances show green-yellow and positive ones red. The zero case changes
                ' the whole column's default background, which shows on every balance cell that
                ' has no color of its own.
                If rs.Item("SaldoDocto") < 0 Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("Col_SaldoDocto").Style.BackColor = Color.GreenYellow
                    Grid.Rows(Grid.Rows.Count - 1).Cells("Col_SaldoDocto").Style.ForeColor = Color.Black
                ElseIf rs.Item("SaldoDocto") > 0 Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("Col_SaldoDocto").Style.BackColor = Color.Red
                    Grid.Rows(Grid.Rows.Count - 1).Cells("Col_SaldoDocto").Style.ForeColor = Color.White
                Else
                    Grid.Columns("Col_SaldoDocto").DefaultCellStyle.BackColor = Color.LightGray
                    Grid.Rows(Grid.Rows.Count - 1).Cells("Col_SaldoDocto").Style.ForeColor = Color.LightSeaGreen
                End If

                ' Only FACTURABLE and GARANTIA service types color the two workshop cells; other
                ' values keep the row colors.
                If Trim(rs.Item("TipoServicio")).ToString.ToUpper = "FACTURABLE" Then

                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoServicio").Style.BackColor = Color.LightGreen
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColMovimientoTaller").Style.BackColor = Color.LightGreen
                ElseIf Trim(rs.Item("TipoServicio")).ToString.ToUpper = "GARANTIA" Then

                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoServicio").Style.BackColor = Color.LightSalmon
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColMovimientoTaller").Style.BackColor = Color.LightSalmon
                End If
                ' Overdue rows (-1 days or less) turn pink, replacing any status or kind color;
                ' cell-level colors set above still show over it.
                If iDiasVencidos <= -1 Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightPink
                End If
                ' Charge and payment cells always keep their own colors, whatever the row color.
                Grid.Rows(Grid.Rows.Count - 1).Cells("Col_Abono").Style.BackColor = Color.LightGreen
                Grid.Rows(Grid.Rows.Count - 1).Cells("Col_Cargo").Style.BackColor = Color.LightPink

            End While  ' Fin del while

        End If

        Cursor = Cursors.Default
        ' Fills the bar after the loop, including when no rows came back and the bar stayed at 0.
        Barra.Value = Barra.Maximum

        rs.Close()
        rs = Nothing

        '# Si hay error eso del mensaje
        Exit Sub
L0:

        Cursor = Cursors.Default

        If rs IsNot Nothing Then rs.Close()
        rs = Nothing
        MsgBox(Err.Description, vbOKOnly, "Error ( RellenaGrid )")

    End Sub

    ''' <summary>
    ''' Clears the customer header to blanks and zero amounts. Setting CboMoneda can raise
    ''' SelectedValueChanged, which calls back here through CargaDatosCliente; the second call sets
    ''' the same value again, so it stops there.
    ''' </summary>
    Private Sub Reset()

        TxtLimiteCreditoCliente.Text = "0"
        CboMoneda.SelectedValue = "MXN"

        TxtCliente.Text = ""
        TxtNombreCliente.Text = ""
        TxtRfcCliente.Text = ""
        TxtEstatusCliente.Text = ""

        TxtSaldoActual.Text = FormatCurrency(0, 4)
        TxtSaldoNormal.Text = FormatCurrency(0, 4)
        TxtSaldoVencido.Text = FormatCurrency(0, 4)

        TxtPlazoCliente.Text = ""
        TxtLimiteCreditoCliente.Text = FormatCurrency(0, 4)
        TxtCreditoDisponible.Text = FormatCurrency(0, 4)
        txtSaldoaFavor.Text = FormatCurrency(0, 4)

        txtUltFactura.Text = ""
        txtUltPago.Text = ""

    End Sub

    ''' <summary>
    ''' Checks run in order: a customer must be typed, an empty currency falls back to MXN, and the
    ''' customer must exist before the grid is loaded. The customer globals are then fetched again
    ''' after the load.
    ''' </summary>
    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        If TxtCliente.Text.Trim.Length <= 0 Then
            MsgBox("Debes especificar un Cliente para continuar", vbCritical + vbOKOnly, "Cliente no Valido")
            Exit Sub
        End If

        If Len(Trim(CboMoneda.Text)) <= 0 Then
            CboMoneda.SelectedValue = "MXN"
        End If

        If ExisteCliente(Trim(TxtCliente.Text), "", "") <= 0 Then
            MsgBox("El Cliente especificado no ha sido localizado en la base de datos, verifica el codigo del cliente para continuar", vbCritical + vbOKOnly, "Cliente no Localizado")
            Exit Sub
        End If
        RellenaGrid()

        If CboMoneda.Items.Count > 0 Then
            CLI_SP_TraerDatosxCliente(Trim(TxtCliente.Text))
        End If

    End Sub

    Private Sub TxtCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCliente.LostFocus

        ' After Load, leaving the box fetches the customer into the globals and then shows them in
        ' the header.
        If TxtCliente.Text.Trim.Length > 0 Then
            If iMon = 1 Then
                Call CLI_SP_TraerDatosxCliente(Trim(TxtCliente.Text))
                If CboMoneda.Items.Count > 0 Then
                    Call CargaDatosCliente()
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Copies the globals filled by CLI_SP_TraerDatosxCliente into the header, or clears it when
    ''' Glb_iExisteCliente is not 1. Available credit is limit minus current balance: 50,000 −
    ''' 12,500 = 37,500.0000. Balances show 2 decimals and available credit shows 4.
    ''' </summary>
    Private Sub CargaDatosCliente()
        On Error GoTo L0

        If Glb_iExisteCliente = 1 Then

            TxtNombreCliente.Text = Glb_NombreCliente
            TxtRfcCliente.Text = Glb_RfcCliente
            TxtEstatusCliente.Text = Glb_EstadoCliente

            TxtSaldoActual.Text = FormatCurrency(GLB_SaldoActual, 2)
            TxtSaldoNormal.Text = FormatCurrency(GLB_SaldoNormal, 2)
            TxtSaldoVencido.Text = FormatCurrency(GLB_SaldoVencido, 2)
            txtSaldoaFavor.Text = FormatCurrency(GLB_SaldoaVafor, 2)

            txtUltFactura.Text = Glb_UltFactura
            txtUltPago.Text = Glb_UltPago

            TxtPlazoCliente.Text = Glb_PlazoCliente
            TxtLimiteCreditoCliente.Text = Glb_LimiteCreditoCliente
            TxtCreditoDisponible.Text = FormatCurrency(Glb_LimiteCreditoCliente - GLB_SaldoActual, 4)

            Glb_iExisteCliente = 1

        Else
            Call Reset()

        End If

        Exit Sub
L0:
        MsgBox(Err.Number.ToString & Err.Description)


    End Sub
    ''' <summary>
    ''' Shows the selection dialog modally and then takes the customer id from Glb_IdCliente. With
    ''' On Error Resume Next, a failing step is skipped and the next one still runs.
    ''' </summary>
    Private Sub BtnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscarCliente.Click
        On Error Resume Next

        frmSelCliente.ShowDialog()
        TxtCliente.Text = Glb_IdCliente

        If CboMoneda.Items.Count > 0 Then
            Call CLI_SP_TraerDatosxCliente(Trim(TxtCliente.Text))
            Call CargaDatosCliente()
        End If

        cmdRefrescar.Focus()
    End Sub

    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click

        If Grid.RowCount <> 0 Then

            If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", vbQuestion + vbYesNo, "Exportar a Excel") = vbYes Then
                Cursor = Cursors.WaitCursor

                ' The export follows the visible tab: its name decides between the documents grid
                ' and the applications grid.
                If SSTab.SelectedTab.Name.ToUpper = "TABDOCUMENTOS" Then
                    Call Exporta_a_Excel(Grid)
                Else
                    Call Exporta_a_Excel(GridAplicaciones)
                End If

                Cursor = Cursors.Default
            End If

        End If


    End Sub
    ''' <summary>
    ''' Shows the date-range panel for rbtnOpt2 and the year/month panel for rbtnOpt3, and hides
    ''' both for rbtnOpt1.
    ''' </summary>
    Public Sub VerOptFechas()

        If rbtnOpt1.Checked = True Then

            pnlFechas.Visible = False
            pnlPeriodo.Visible = False

        ElseIf rbtnOpt2.Checked Then

            pnlFechas.Visible = True
            pnlPeriodo.Visible = False
        ElseIf rbtnOpt3.Checked Then

            pnlFechas.Visible = False
            pnlPeriodo.Visible = True

        End If

    End Sub
    ''' <summary>
    ''' CheckedChanged fires on the option turned off and on the one turned on, so VerOptFechas runs
    ''' twice per change; each run reads the current state, so the result is the same.
    ''' </summary>
    Private Sub rbtnOpt1_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnOpt1.CheckedChanged
        Call VerOptFechas()
    End Sub

    Private Sub rbtnOpt2_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnOpt2.CheckedChanged
        Call VerOptFechas()
    End Sub

    Private Sub rbtnOpt3_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnOpt3.CheckedChanged
        Call VerOptFechas()
    End Sub

    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Mode 1 moves to the applications tab and shows only the return and unapply buttons. Mode 0
    ''' moves back to the documents tab with the filters, refresh and apply buttons. Any other value
    ''' changes nothing. Setting iSelectTab to 1 before SelectTab is what lets SSTab_Selecting
    ''' accept the change.
    ''' </summary>
    Public Sub ResetTABS()
        ' En esta funcion se atrapan las secciones a mostrar

        If iAccionHistorialCli = 1 Then

            iSelectTab = 1
            CmdRegresar.Visible = True
            cmdRefrescar.Visible = False
            pnlFiltros.Visible = False
            btnDesaplicar.Visible = True
            btnAplicar.Visible = False

            SSTab.SelectTab(TabAplicacion)

        ElseIf iAccionHistorialCli = 0 Then

            iSelectTab = 1
            CmdRegresar.Visible = False
            cmdRefrescar.Visible = True
            pnlFiltros.Visible = True
            SSTab.SelectTab(TabDocumentos)

            btnDesaplicar.Visible = False
            btnAplicar.Visible = True

        End If
    End Sub
    Private Sub SSTab_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles SSTab.Selecting
        ' Accepts exactly one change per pass, then closes the pass again.
        If iSelectTab = 1 Then
            e.Cancel = False
            iSelectTab = 0
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Lists the application rows of one document on the second tab. For kind 'D' it matches rows
    ''' where the document received payments (cve_documento); for any other kind it matches rows
    ''' where it paid others (cve_aplico). Rows with estatus -1 are left out. DiasVencidos is the
    ''' number of days from due date to payment: paid 10 days late gives 10, 5 days early gives -5,
    ''' and either date missing gives 0.
    ''' </summary>
    Public Sub TraerApliaciones(ByVal sTipo As String, ByVal sCve_Documento As String)
        On Error GoTo L0


        Dim Sql As String

        Sql = " Select  A.cve_movimiento as MovimientoAplicacion,A.Fecha_Documento,A.Fecha_Aplicacion,A.cve_documento as Documento,C.FechaVence as Fecha_Vence,COALESCE(C.FechaPago,'') as Fecha_Pago,COALESCE(DATEDIFF(D,C.fechavence,C.FechaPago),0) As DiasVencidos, "
        ' These status texts are compared later: 'ACTUALIZAD' picks the row color below, and
        ' btnDesaplicar refuses 'CANCELADO'.
        Sql = Sql & " Case A.estatus When 1 then 'ACTUALIZAD' WHEN 0 THEN 'CANCELADO' ELSE 'CAPTURA' END AS ESTATUS,    "
        Sql = Sql & " A.cve_aplico as  Movimiento,A.numero as NoAplicacion,A.Cargo,A.Abono,A.Id_Usuario,A.Fum"
        Sql = Sql & " from cliaplicacion A Inner join CLI_EdoCta C on C.cve_documento = A.cve_documento "
        Sql = Sql & " where A.Estatus<>-1 AND "
        If sTipo.Trim.ToUpper = "D" Then
            Sql = Sql & " A.CVE_DOCUMENTO= @Cve_Documento"
        Else
            Sql = Sql & " A.CVE_APLICO= @Cve_Documento"
        End If


        Dim cmd As SqlCommand = New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Cve_Documento", sCve_Documento.Trim)
        Dim rs As SqlDataReader

        rs = cmd.ExecuteReader


        Dim I As Integer
        I = 0
        Cursor = Cursors.WaitCursor
        GridAplicaciones.Rows.Clear()

        Barra.Value = 0

        If rs.HasRows = True Then

            While rs.Read

                Barra.Value = I

                ' Positional values; the second cell (index 1) is the document date, which
                ' btnDesaplicar reads back by index.
                GridAplicaciones.Rows.Add(Trim(rs.Item("MovimientoAplicacion")).Trim,
                                          Format(rs.Item("Fecha_Documento"), "dd/MMM/yyyy"),
                                          Format(rs.Item("Fecha_Vence"), "dd/MMM/yyyy"),
                                          Format(rs.Item("Fecha_Pago"), "dd/MMM/yyyy"),
                                          rs.Item("DiasVencidos"),
                                          Trim(rs.Item("Documento")),
                                          Format(rs.Item("Fecha_Aplicacion"), "dd/MMM/yyyy"),
                                          Trim(rs.Item("Movimiento")),
                                          rs.Item("NoAplicacion"),
                                          rs.Item("Estatus"),
                                          FormatNumber(rs.Item("Cargo"), 2),
                                          FormatNumber(rs.Item("Abono"), 2),
                                          Trim(rs.Item("id_Usuario")),
                                          Format(rs.Item("Fum"), "dd/MM/yyyy HH:mm:ss"))

                If rs.Item("Estatus").ToString.Trim.ToUpper = "ACTUALIZAD" Then
                    GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightSkyBlue
                    GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                Else
                    GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Maroon
                    GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                End If
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("ColCve_Aplico").Style.BackColor = Color.Yellow
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("Documento").Style.BackColor = Color.LightSeaGreen
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("ColCve_Aplico").Style.ForeColor = Color.Black
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("Documento").Style.ForeColor = Color.White
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("Abono").Style.BackColor = Color.LightGreen
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("Abono").Style.ForeColor = Color.Black
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("Cargo").Style.BackColor = Color.LightPink
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("Cargo").Style.ForeColor = Color.Black

                I = I + 1

                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1

            End While  ' Fin del while

        End If

        Cursor = Cursors.Default

        ' The form caption shows how many application rows were loaded.
        Text = My.Application.Info.ProductName & " (" & I & ") " & "Documentos Encontrados "
        rs.Close()
        rs = Nothing

        '# Si hay error eso del mensaje
        Exit Sub
L0:

        Cursor = Cursors.Default

        If rs IsNot Nothing Then rs.Close()
        rs = Nothing
        MsgBox(Err.Description, vbOKOnly, "Error ( TraerAplicaciones )")

    End Sub

    ''' <summary>
    ''' Only clicks on the COLAPLICACION column open applications. Col_CveDocto supplies the
    ''' document key and Col_Cve its kind. Switching the tab mode comes before the load, so the rows
    ''' fill the tab that is already shown.
    ''' </summary>
    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        On Error GoTo L0

        Dim iRow As Integer
        Dim sTipo As String
        Dim sCveMov As String

        iRow = e.RowIndex
        If iRow < 0 Then Exit Sub

        sCveMov = Grid.Rows(iRow).Cells("Col_CveDocto").Value
        sTipo = Grid.Rows(iRow).Cells("Col_Cve").Value

        If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLAPLICACION" And _
            Grid.CurrentCell.RowIndex <= Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then

            iAccionHistorialCli = 1
            Call ResetTABS()
            Call TraerApliaciones(sTipo.Trim.ToUpper, sCveMov.Trim)

        End If

        Exit Sub
L0:

        MsgBox(Err.Description, vbOKOnly + vbCritical, "Error " & Err.Number.ToString)

    End Sub
    ''' <summary>
    ''' Returns to the documents tab; the applications grid keeps its rows until the next load.
    ''' </summary>
    Private Sub CmdRegresar_Click(sender As Object, e As EventArgs) Handles CmdRegresar.Click

        iAccionHistorialCli = 0
        Call ResetTABS()

    End Sub

    ''' <summary>
    ''' Redisplays the current globals after Load; it does not query the database again.
    ''' </summary>
    Private Sub CboMoneda_SelectedValueChanged(sender As Object, e As EventArgs) Handles CboMoneda.SelectedValueChanged

        If iMon = 1 Then
            CargaDatosCliente()
        End If
    End Sub

    ''' <summary>
    ''' Works only on 'M' rows whose balance is zero or negative. The balance cell holds formatted
    ''' text, so "-1,250.00" converts to -1250 and passes while "300.00" is rejected. Without the
    ''' APLICA_MOVTO_COB permission, the supervisor dialog must leave Supervisor as "SI". The
    ''' branch, movement key and customer are passed to the application form, which opens modally.
    ''' </summary>
    Private Sub btnAplicar_Click(sender As Object, e As EventArgs) Handles btnAplicar.Click
        On Error GoTo L0

        Dim sCve_Documento As String

        If Grid.Rows.Count <= 0 Then
            Exit Sub
        End If

        If Grid.CurrentRow.Index < 0 Then
            Exit Sub
        End If

        sCve_Documento = Grid.CurrentRow.Cells("Col_CveDocto").Value.ToString.Trim

        If Grid.CurrentRow.Cells("Col_Cve").Value.ToString.Trim.Trim.ToUpper = "M" Then

            If Grid.CurrentRow.Cells("Col_SaldoDocto").Value > 0 Then
                MsgBox("El movimiento no cuanta con saldo para realizar una aplicacion ", vbExclamation + vbOKOnly, "Aplicacion de Saldos")
                Exit Sub
            End If

            If ChecaPermisoDeUsuario(Glb_Usuario, "APLICA_MOVTO_COB") = False Then

                frmSupervisor.txtPermisoAutorizacion.Text = "APLICA_MOVTO_COB"
                frmSupervisor.ShowDialog()

                If Not Supervisor = "SI" Then
                    MsgBox("No Tienes Permiso de Realizar Esta Operacion ( Desaplica Movimiento) ", vbCritical + vbOKOnly, "Permiso Denegado")
                    Exit Sub
                End If

            End If

            frmCliAplicacion.txtSucursal.Text = Grid.CurrentRow.Cells("Col_Sucursal").Value.ToString.Trim
            frmCliAplicacion.TxtCveMovimiento.Text = Grid.CurrentRow.Cells("Col_CveDocto").Value.ToString.Trim
            frmCliAplicacion.txtOpcion.Text = ""
            frmCliAplicacion.txtCliente.Text = TxtCliente.Text

            frmCliAplicacion.ShowDialog()

        Else
            MsgBox("El registro seleccionado no es un movimiento, no es posible realizar una aplicacion de saldos", vbExclamation + vbOKOnly, "Registro incorrecto")
        End If


        Exit Sub
L0:

        MsgBox(Err.Description, vbOKOnly + vbCritical, "Error " & Err.Number.ToString)
    End Sub

    ''' <summary>
    ''' Before calling SP_Cancelar_Aplicacion, the current application row must pass four checks: it
    ''' is not already cancelled, its document date falls in the current month and year, and the
    ''' user has DESAPLICA_MOVTO_COB permission or supervisor approval. A False result ends the
    ''' handler without the confirmation message.
    ''' </summary>
    Private Sub btnDesaplicar_Click(sender As Object, e As EventArgs) Handles btnDesaplicar.Click
        On Error GoTo L1


        Dim sCve_Documento As String
        Dim nNumero As Integer

        If GridAplicaciones.Rows.Count <= 0 Then
            Exit Sub
        End If

        sCve_Documento = GridAplicaciones.CurrentRow.Cells("ColMovimientoApl").Value.ToString.Trim
        nNumero = GridAplicaciones.CurrentRow.Cells("ColNumero").Value

        If CType(GridAplicaciones.CurrentRow.Cells("Estatus").Value, String).Trim.ToUpper = "CANCELADO" Then
            MsgBox("El movimiento de aplicacion ya tiene un estatus de cancelado", vbExclamation + vbOKOnly, "Cancelar Movimiento de Aplicacion")
            Exit Sub
        End If

        Dim dtFechaDocto As Date
        ' The date is parsed back from its dd/MMM/yyyy text; a document from last month is
        ' refused, and text the current culture cannot parse skips this check.
        If Date.TryParse(GridAplicaciones.CurrentRow.Cells(1).Value.ToString.Trim, dtFechaDocto) Then
            If dtFechaDocto.Month <> Date.Now.Month OrElse dtFechaDocto.Year <> Date.Now.Year Then
                MsgBox("Este documento es de un periodo anterior (" &
                       Format(dtFechaDocto, "MMM/yyyy") & ")." & vbCrLf &
                       vbCrLf & "Para CANCELAR facturas de periodos anteriores, ya NO es necesario" &
                       vbCrLf & "desaplicar pagos manualmente." &
                       vbCrLf &
                       vbCrLf & "Utilice directamente el boton de Cancelacion en Facturacion." &
                       vbCrLf & "El proceso PP libera los pagos automaticamente.",
                       vbExclamation + vbOKOnly, "Cancelacion en Periodo Posterior")
                Exit Sub
            End If
        End If

        If ChecaPermisoDeUsuario(Glb_Usuario, "DESAPLICA_MOVTO_COB") = False Then

            frmSupervisor.txtPermisoAutorizacion.Text = "DESAPLICA_MOVTO_COB"
            frmSupervisor.ShowDialog()

            If Not Supervisor = "SI" Then
                MsgBox("No Tienes Permiso de Realizar Esta Operacion ", vbCritical + vbOKOnly, "Permiso Denegado")
                Exit Sub
            End If

        End If

        If SP_Cancelar_Aplicacion(sCve_Documento.Trim, nNumero) = False Then
            Exit Sub
        End If

        MsgBox("La aplicacion de saldos a sido aplicada satisfactoriamente ", vbInformation + vbOKOnly, "Actualizacion de Cotizacion")

        Exit Sub
L1:

        MsgBox(Err.Description, vbOKOnly + vbCritical, "Error " & Err.Number.ToString)
    End Sub

    Private Sub TxtCliente_TextChanged(sender As Object, e As EventArgs) Handles TxtCliente.TextChanged

    End Sub
End Class
