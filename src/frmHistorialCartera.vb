' Runs an accounts-receivable history query for a date, branch, seller, customer and currency, and
' shows it in a grid. The grid gets one row per detail record, then a totals row, and the summary
' text boxes show the same totals. The grid then feeds the other actions: a spreadsheet export, a
' report built from the customer's header data plus selected grid columns, and an email that
' attaches the generated PDF. The report builders read grid cells by position, so they depend on
' the value order that RellenaGrid passes to Rows.Add. The report and email handlers re-run the
' query before reading the grid, so their output always matches the current filters.
Option Explicit On
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Net.Mail
Imports torreVio.NetVariables
Imports System.Globalization
Imports torreVio.EdoCuenta_Web

Public Class frmHistorialCartera
    ''' <summary>
    ''' Assigned only by EstablecePeriodos, which builds each as "from And to" day text and copies
    ''' it into the first five bucket column headers.
    ''' </summary>
    Dim Periodo1 As String
    Dim Periodo2 As String
    Dim Periodo3 As String
    Dim Periodo4 As String
    Dim Periodo5 As String
    ''' <summary>
    ''' Running totals are reset at the start of RellenaGrid and summed over every record it reads,
    ''' not only the ones shown in the grid.
    ''' </summary>
    Dim TotFactura, TotSaldoHoy, TotSaldoFechaEspecifica, TotSaldoSinVencer, TotRemanente As Decimal
    ''' <summary>
    ''' TotSaldo1 through TotSaldo7 hold, in order, the sums of columns 1_15, 16_30, 31_45, 46_60,
    ''' 61_90, 91_120 and Mayor_120, and feed txtSaldo1 to txtSaldo7 and txtVencido.
    ''' </summary>
    Dim TotSaldo1 As Decimal
    Dim TotSaldo2 As Decimal
    Dim TotSaldo3 As Decimal
    Dim TotSaldo4 As Decimal
    Dim TotSaldo5 As Decimal
    Dim TotSaldo6 As Decimal
    Dim TotSaldo7 As Decimal
    ''' <summary>
    ''' Set to 0 while the load handler fills the combos and to 1 once the currency default is in
    ''' place.
    ''' </summary>
    Dim iMon As Integer
    ''' <summary>
    ''' Filled from the clicked row in Grid_CellContentClick; RellenaGrid declares a local Cliente
    ''' of its own, so the query never changes this field.
    ''' </summary>
    Dim Cliente As String
    Dim NombreCliente As String

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Looks up columns by their designer names, so renaming a grid column means renaming it here
    ''' too; the eight bucket columns get distinct colors and every amount column is right-aligned.
    ''' </summary>
    Private Sub FormateaGrid()
        Me.Grid.Columns("Col_deSaldoSinVencer").DefaultCellStyle.BackColor = Color.PaleGreen
        Me.Grid.Columns("Col_deValor1").DefaultCellStyle.BackColor = Color.Gainsboro
        Me.Grid.Columns("Col_deValor2").DefaultCellStyle.BackColor = Color.LightSteelBlue
        Me.Grid.Columns("Col_deValor3").DefaultCellStyle.BackColor = Color.Wheat
        Me.Grid.Columns("Col_deValor4").DefaultCellStyle.BackColor = Color.LightSalmon
        Me.Grid.Columns("Col_deValor5").DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        Me.Grid.Columns("Col_deValor6").DefaultCellStyle.BackColor = Color.Tan
        Me.Grid.Columns("Col_deValor7").DefaultCellStyle.BackColor = Color.Thistle

        Me.Grid.Columns("ColCliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.Grid.Columns("Col_deTotalFactura").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Grid.Columns("Col_deSaldoHoy").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Grid.Columns("Col_deSaldoFechaEsp").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Grid.Columns("Col_deSaldoSinVencer").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Grid.Columns("Col_deValor1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Grid.Columns("Col_deValor2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Grid.Columns("Col_deValor3").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Grid.Columns("Col_deValor4").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Grid.Columns("Col_deValor5").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Grid.Columns("Col_deValor6").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Grid.Columns("Col_deValor7").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' Formats the grid before filling the branch, seller and currency combos, then defaults the
    ''' currency to MXN and zeroes the summary boxes so they show 0.00 until the first query.
    ''' </summary>
    Private Sub frmFacturacionDiariaDet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        VOficina.btnMostrar(Me.cmdRefrescar)
        iMon = 0
        FormateaGrid()
        pubRellenarCboSucursales(CboSucursalConsulta, True)
        pubRellenarCboVendedores(CboVendedorConsulta, True, "", "")
        pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        ' This works only if the MONEDA catalog loaded just above contains the value MXN.
        CboMoneda.SelectedValue = "MXN"
        iMon = 1


        txtFacturado.Text = FormatNumber(0, 2)
        txtSaldoaFecha.Text = FormatNumber(0, 2)
        txtSinVencer.Text = FormatNumber(0, 2)
        txtVencido.Text = FormatNumber(0, 2)
        txtSaldo1.Text = FormatNumber(0, 2)
        txtSaldo2.Text = FormatNumber(0, 2)
        txtSaldo3.Text = FormatNumber(0, 2)
        txtSaldo4.Text = FormatNumber(0, 2)
        txtSaldo5.Text = FormatNumber(0, 2)
        txtSaldo6.Text = FormatNumber(0, 2)
        txtSaldo7.Text = FormatNumber(0, 2)
        txtReg.Text = 0
    End Sub

    ''' <summary>
    ''' Any error raised by the resize is ignored so that resizing never interrupts the user.
    ''' </summary>
    Private Sub frmFacturacionDiariaDet_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        On Error Resume Next

        ' The grid gets whatever space the tab leaves below the filter frame, less a 30-pixel
        ' margin; for example, a 700-pixel form gives a 660 tab and, with a 150 frame, a 480 grid.
        SSTab.Height = Me.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 30

    End Sub

    ''' <summary>
    ''' RellenaGrid sets the wait cursor itself but resets it only on its error path, so on success
    ''' this handler is what puts the default cursor back.
    ''' </summary>
    Private Sub CmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        Me.Cursor = Cursors.WaitCursor
        RellenaGrid()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Turns each filter into a parameter, with "0" meaning no filter, and reads the result set row
    ''' by row. Each record adds to the counters and totals, but only records with Opc = 2 appear in
    ''' the grid. Afterwards it appends a totals row and updates the summary boxes. Any error jumps
    ''' to Errores and leaves whatever rows were already added.
    ''' </summary>
    Private Sub RellenaGrid()
        Dim rsReporte As SqlDataReader
        Dim iReg As Integer
        Dim sSucursal, Cliente As String
        Dim Vendedor As String
        'cuentas por cobrar
        Dim SoloVencidos As String = "0"
        Dim SaldoIni As Double
        SaldoIni = 0

        On Error GoTo Errores
        If CboVendedorConsulta.SelectedValue = "0" Or CboVendedorConsulta.SelectedValue = "TODOS" Then Vendedor = "0" Else Vendedor = CboVendedorConsulta.SelectedValue
        ' An empty customer box or "0" means every customer.
        If Len(Trim(txtCliente.Text)) <= 0 Or txtCliente.Text = "0" Then Cliente = "0" Else Cliente = txtCliente.Text
        If Trim(UCase(CboSucursalConsulta.Text)) = "TODOS" Or Trim(UCase(CboSucursalConsulta.Text)) = "TODAS" Or Trim(UCase(CboSucursalConsulta.Text)) = "0" Then sSucursal = "0" Else sSucursal = CboSucursalConsulta.Text
        ' The reader is opened before the grid is cleared, so if this call fails the previous
        ' results stay on screen.
        rsReporte = RPT_SP_HISTORIAL_CARTERA(sSucursal, Cliente, Vendedor, DpFechaFin.Value, UCase(Trim(CboMoneda.SelectedValue)), SoloVencidos, SaldoIni)
        iReg = 0

        'inicializo variables
        Me.Cursor = Cursors.WaitCursor

        Me.Grid.Rows.Clear()

        Barra.Value = 0

        TotFactura = 0
        TotSaldoHoy = 0
        TotSaldoFechaEspecifica = 0
        TotSaldoSinVencer = 0

        TotRemanente = 0

        TotSaldo1 = 0
        TotSaldo2 = 0
        TotSaldo3 = 0
        TotSaldo4 = 0
        TotSaldo5 = 0
        TotSaldo6 = 0
        TotSaldo7 = 0

        txtReg.Text = 0

        If rsReporte.HasRows Then
            While rsReporte.Read
                Barra.Value = iReg

                ' Each record with a non-zero SIN_APLICAR overwrites SaldoIni, so the last such
                ' record wins; records with zero leave the earlier value in place.
                If Trim(rsReporte.Item("SIN_APLICAR")) <> 0 Then
                    SaldoIni = Trim(rsReporte.Item("SIN_APLICAR"))
                End If
                ' Records with any other Opc still count in iReg and in every total below, even
                ' though they get no grid row.
                If rsReporte.Item("Opc") = 2 Then

                    ' The value order fixes the cell positions that CorizacionWeb and
                    ' CorizacionWebRetorno read: 0 Sucursal, 7 Folio, 10 FechaFactura, 11
                    ' FechaVence, 12 DV, 13 DC and 16 SaldoFechaEspecificada. The dates are
                    ' written as dd/MM/yyyy so they can be parsed back later.
                    Me.Grid.Rows.Add(Trim(rsReporte.Item("Sucursal")), Trim(rsReporte.Item("Id_Vendedor")), Trim(rsReporte.Item("Vendedor")), Trim(rsReporte.Item("Id_Cliente")), Trim(rsReporte.Item("Cliente")), _
                    Trim(rsReporte.Item("Serie")), Trim(rsReporte.Item("SerieFiscal")), FormatNumber(rsReporte.Item("Folio"), 0) _
                    , Trim(rsReporte.Item("Concepto")), Trim(rsReporte.Item("Articulo")), Format(rsReporte.Item("FechaFactura"), "dd/MM/yyyy") _
                    , Format(rsReporte.Item("FechaVence"), "dd/MM/yyyy"), FormatNumber(rsReporte.Item("DV"), 0), FormatNumber(rsReporte.Item("DC"), 0), FormatNumber(rsReporte.Item("TotalFactura"), 2) _
                    , FormatNumber(rsReporte.Item("SaldoHoy"), 2), FormatNumber(rsReporte.Item("SaldoFechaEspecificada"), 2), FormatNumber(rsReporte.Item("Remanente"), 2), FormatNumber(rsReporte.Item("SinVencer"), 2) _
                        , FormatNumber(rsReporte.Item("1_15"), 2), FormatNumber(rsReporte.Item("16_30"), 2), FormatNumber(rsReporte.Item("31_45"), 2) _
                        , FormatNumber(rsReporte.Item("46_60"), 2), FormatNumber(rsReporte.Item("61_90"), 2), FormatNumber(rsReporte.Item("91_120"), 2), FormatNumber(rsReporte.Item("Mayor_120"), 2))
                End If
                'Acumulación de variables
                iReg = iReg + 1
                ' The totals add the raw reader values, not the formatted text, so no precision is
                ' lost to rounding.
                TotRemanente = TotRemanente + rsReporte.Item("Remanente")

                TotFactura = TotFactura + rsReporte.Item("TotalFactura")
                TotSaldoHoy = TotSaldoHoy + rsReporte.Item("SaldoHoy")
                TotSaldoFechaEspecifica = TotSaldoFechaEspecifica + rsReporte.Item("SaldoFechaEspecificada")
                TotSaldoSinVencer = TotSaldoSinVencer + rsReporte.Item("SinVencer")
                TotSaldo1 = TotSaldo1 + rsReporte.Item("1_15")
                TotSaldo2 = TotSaldo2 + rsReporte.Item("16_30")
                TotSaldo3 = TotSaldo3 + rsReporte.Item("31_45")
                TotSaldo4 = TotSaldo4 + rsReporte.Item("46_60")
                TotSaldo5 = TotSaldo5 + rsReporte.Item("61_90")
                TotSaldo6 = TotSaldo6 + rsReporte.Item("91_120")
                TotSaldo7 = TotSaldo7 + rsReporte.Item("Mayor_120")

                ' On the row where iReg starts at k, Value becomes k+1 while Maximum, raised on
                ' the previous row, is already k+1; Maximum then grows to k+2 so the next row
                ' stays in range.
                Barra.Value = Barra.Value + 1
                Barra.Maximum = iReg + 1
            End While
        End If
        ' This count includes records that were not shown in the grid because their Opc was not 2.
        txtReg.Text = iReg
        Barra.Value = Barra.Maximum
        ' Fourteen blank cells push TotFactura into position 14, under its own column. The blank
        ' first cell is also what the report builders use to skip this row.
        Me.Grid.Rows.Add("", "", "", "", "", "", "", "", "", "", "", "", "", "", FormatNumber(TotFactura, 2), FormatNumber(TotSaldoHoy, 2), FormatNumber(TotSaldoFechaEspecifica, 2), FormatNumber(TotRemanente, 2) _
                                  , FormatNumber(TotSaldoSinVencer, 2), FormatNumber(TotSaldo1, 2), FormatNumber(TotSaldo2, 2), FormatNumber(TotSaldo3, 2), FormatNumber(TotSaldo4, 2) _
                        , FormatNumber(TotSaldo5, 2), FormatNumber(TotSaldo6, 2), FormatNumber(TotSaldo7, 2))
        TxtRemanente.Text = FormatNumber(TotRemanente, 2)
        txtFacturado.Text = FormatNumber(TotFactura, 2)
        txtSaldoaFecha.Text = FormatNumber(TotSaldoFechaEspecifica, 2)
        txtSinVencer.Text = FormatNumber(TotSaldoSinVencer, 2)
        ' Overdue is the sum of all seven bucket totals; for example, 100 in 1_15 and 50 in 61_90,
        ' with the rest zero, shows 150.00.
        txtVencido.Text = FormatNumber(TotSaldo1 + TotSaldo2 + TotSaldo3 + TotSaldo4 + TotSaldo5 + TotSaldo6 + TotSaldo7, 2)
        txtSaldo1.Text = FormatNumber(TotSaldo1, 2)
        txtSaldo2.Text = FormatNumber(TotSaldo2, 2)
        txtSaldo3.Text = FormatNumber(TotSaldo3, 2)
        txtSaldo4.Text = FormatNumber(TotSaldo4, 2)
        txtSaldo5.Text = FormatNumber(TotSaldo5, 2)
        txtSaldo6.Text = FormatNumber(TotSaldo6, 2)
        txtSaldo7.Text = FormatNumber(TotSaldo7, 2)
        txtSaldoxAplicar.Text = SaldoIni.ToString("N2")
        ' Subtracting SaldoIni times -1 adds SaldoIni: a total of 1,000 at the date with
        ' SIN_APLICAR at -200 shows 800.00.
        txtSaldoHoy.Text = (Convert.ToDouble(TotSaldoFechaEspecifica) - SaldoIni * (-1)).ToString("N2")
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
        Barra.Value = Barra.Maximum
        ' The title shows the same count as txtReg.
        Me.Text = My.Application.Info.ProductName & " (" & iReg & ") Clientes Con Saldo Encontrados "

        rsReporte.Close()
        rsReporte = Nothing
        Exit Sub

' Restores the cursor and fills the progress bar before showing the error text; the grid keeps any
' rows added before the failure.
Errores:
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        rsReporte = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
    End Sub

    ''' <summary>
    ''' Asks for confirmation and then passes the grid as it stands, totals row included, to
    ''' Exporta_a_Excel.
    ''' </summary>
    Private Sub BtnExporta_a_Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExporta_a_Excel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Me.Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSalir.Click

        Reset()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Maps a period name to five day ranges: MENSUAL gives headers " 1 A 30" through " 91 A 120"
    ''' and "121 y Mas". An unrecognized name falls back to the SEMANAL ranges. Columns 6 and 7 keep
    ''' their designer headers.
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

        Col_deValor1.HeaderText = Replace(Periodo1, "And", "A")
        Col_deValor2.HeaderText = Replace(Periodo2, "And", "A")
        Col_deValor3.HeaderText = Replace(Periodo3, "And", "A")
        Col_deValor4.HeaderText = Replace(Periodo4, "And", "A")
        Col_deValor5.HeaderText = Trim(Periodo5) + " y Mas"
    End Sub

    ''' <summary>
    ''' Reacts only to the ColEstadoCuenta column and only above the last grid row, which keeps the
    ''' totals row out. It opens the customer account form as a maximized MDI child with the same
    ''' currency and its history box checked. The row is taken from CurrentCell, not from
    ''' e.RowIndex.
    ''' </summary>
    Private Sub Grid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        Dim Ventana_EstadoCuenta As frmEdoCuentaCliente

        ' VB's And does not short-circuit, so all three conditions are evaluated on every click.
        If Grid.Columns(e.ColumnIndex).Name.Trim.ToUpper = "COLESTADOCUENTA" And Grid.CurrentCell.RowIndex < Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then
            If Grid.Rows.Count < 1 Then
                MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
                Exit Sub
            End If
            Cliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCliente").Value.ToString
            NombreCliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColNombreCliente").Value.ToString
            Ventana_EstadoCuenta = New frmEdoCuentaCliente
            Ventana_EstadoCuenta.Text = "(" & Trim(Cliente) & ")(" & Trim(NombreCliente) & ")"
            Ventana_EstadoCuenta.MdiParent = MdiPrincipal
            Ventana_EstadoCuenta.WindowState = FormWindowState.Maximized
            Ventana_EstadoCuenta.txtCliente.Text = Cliente
            Ventana_EstadoCuenta.txtNombreCliente.Text = NombreCliente
            Ventana_EstadoCuenta.CboMoneda.Text = CboMoneda.Text
            Ventana_EstadoCuenta.ChkHistorial.Checked = True
            Ventana_EstadoCuenta.Show()
        End If

    End Sub

    ''' <summary>
    ''' Any entry that IsNumeric rejects clears the whole box; typing "12a" leaves it empty.
    ''' </summary>
    Private Sub txtCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCliente.TextChanged
        If Not IsNumeric(txtCliente.Text) And Trim(txtCliente.Text) <> "" Then
            txtCliente.Text = ""
        End If
    End Sub

    Private Sub TxtCliente_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCliente.GotFocus
    End Sub

    ''' <summary>
    ''' Enter pads the id to four digits, so "12" becomes "0012", and moves focus to the search
    ''' button. The LostFocus that follows re-pads it to six digits, giving "000012".
    ''' </summary>
    Private Sub TxtCliente_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCliente.KeyDown
        If Not IsNumeric(txtCliente.Text) Then
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter And IsNumeric(txtCliente.Text) Then
            txtCliente.Text = String.Format("{0:0000}", CInt(txtCliente.Text))
            BtnBuscarCliente.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Marks Enter as handled so the text box does not process the character after KeyDown has
    ''' already acted on it.
    ''' </summary>
    Private Sub TxtCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCliente.KeyPress
        If e.KeyChar = Chr(Keys.Return) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Clears a non-numeric id; otherwise it looks up the customer and pads the id to six digits.
    ''' The name shown is taken from the global Glb_NombreCliente, not from the returned reader,
    ''' which is not read here.
    ''' </summary>
    Private Sub TxtCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCliente.LostFocus
        Dim rsImporte As SqlDataReader

        If Not IsNumeric(txtCliente.Text) Then
            txtCliente.Text = ""
            Exit Sub
        End If
        rsImporte = CLI_SP_TraerDatosxCliente(txtCliente.Text)
        txtCliente.Text = String.Format("{0:000000}", CInt(txtCliente.Text))
        txtNombreCliente.Text = Glb_NombreCliente
    End Sub
    ''' <summary>
    ''' After the modal search closes, the id and name are read from the globals it leaves behind.
    ''' Errors are ignored, so a failed search leaves whatever those globals held before.
    ''' </summary>
    Private Sub BtnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscarCliente.Click
        On Error Resume Next
        frmSelCliente.ShowDialog()
        txtCliente.Text = Glb_IdCliente
        txtNombreCliente.Text = Glb_NombreCliente
        cmdRefrescar.Focus()
    End Sub

    ''' <summary>
    ''' Hands the whole event to OrdenaGrid, so that routine decides the sort order for every
    ''' column.
    ''' </summary>
    Private Sub Grid_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles Grid.SortCompare
        OrdenaGrid(sender, e)
    End Sub

    Private Sub frmHistorialCartera_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    Private Sub frmHistorialCartera_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

    End Sub

    ''' <summary>
    ''' Requires a name and a numeric id, then re-runs the query with the current filters before
    ''' reading the grid. After a successful query the totals row alone makes Count equal 1, so 1 or
    ''' fewer means no detail rows.
    ''' </summary>
    Private Sub BtnExpReporte_Click(sender As System.Object, e As System.EventArgs) Handles BtnExpReporte.Click
        If String.IsNullOrEmpty(txtNombreCliente.Text) Or Not IsNumeric(txtCliente.Text) Then
            MsgBox("Seleccione un cliente a exportar")
            Exit Sub
        End If

        CmdRefrescar_Click(Nothing, Nothing)
        If Grid.Rows.Count <= 1 Then
            MsgBox("No se puede generar el reporte, la tabla esta vacia.")
            Exit Sub
        End If
        CorizacionWeb()
    End Sub
    ''' <summary>
    ''' Builds a header table from SP_ReporteInfoCliente and a detail table from the grid, adds
    ''' total, overdue and overdue-percentage figures, and passes both tables with the cut-off date
    ''' to GenerarReporte. CorizacionWebRetorno repeats these steps, so a change to either table
    ''' layout belongs in both.
    ''' </summary>
    Private Sub CorizacionWeb()
        ' Each record returned by SP_ReporteInfoCliente becomes one header row; Logo keeps the raw
        ' column value as a byte array.
        Dim dt As New DataTable()
        dt.Columns.Add("Empresa", GetType(String))
        dt.Columns.Add("RFC_Empresa", GetType(String))
        dt.Columns.Add("Logo", GetType(Byte()))
        dt.Columns.Add("Direccion_1", GetType(String))
        dt.Columns.Add("Direccion_2", GetType(String))
        dt.Columns.Add("IdCliente", GetType(String))
        dt.Columns.Add("RFCCliente", GetType(String))
        dt.Columns.Add("NombreCliente", GetType(String))
        dt.Columns.Add("Direccion_C", GetType(String))
        dt.Columns.Add("FechaConsulta", GetType(String))
        dt.Columns.Add("DiasCredito", GetType(String))
        dt.Columns.Add("SaldoTotal", GetType(String))
        dt.Columns.Add("SaldoVencido", GetType(String))
        dt.Columns.Add("SaldoVencidoPor", GetType(String))

        ' Every detail field is a string copied from the grid's formatted cell text.
        Dim detalle As New DataTable()
        detalle.Columns.Add("Sucursal", GetType(String))
        detalle.Columns.Add("Folio", GetType(String))
        detalle.Columns.Add("Fecha Factura", GetType(String))
        detalle.Columns.Add("Fecha Vencimiento", GetType(String))
        detalle.Columns.Add("Dias Vencidos", GetType(String))
        detalle.Columns.Add("Dias Cartera", GetType(String))
        detalle.Columns.Add("Saldo a la Fecha", GetType(String))

        For Each row As DataGridViewRow In Grid.Rows
            If Not row.IsNewRow Then ' Asegura que no es la última fila vacía que a veces se crea por defecto.
                ' The totals row has an empty first cell and is skipped here, so the detail table
                ' holds only the invoice rows.
                If Not String.IsNullOrEmpty(row.Cells(0).Value?.ToString()) Then
                    Dim fila As DataRow = detalle.NewRow()

                    fila("Sucursal") = row.Cells(0).Value?.ToString()
                    ' These cell indexes follow the value order of the Rows.Add call in
                    ' RellenaGrid.
                    fila("Folio") = row.Cells(7).Value?.ToString()
                    fila("Fecha Factura") = row.Cells(10).Value?.ToString()
                    fila("Fecha Vencimiento") = row.Cells(11).Value?.ToString()
                    fila("Dias Vencidos") = row.Cells(12).Value?.ToString()
                    fila("Dias Cartera") = row.Cells(13).Value?.ToString()
                    fila("Saldo a la Fecha") = row.Cells(16).Value?.ToString()

                    detalle.Rows.Add(fila)
                End If
            End If
        Next

        Dim saldo As Decimal = 0
        Dim saldovenc As Decimal = 0
        Dim SaldoENCperc As Decimal = 0
        ' Count - 1 is "Saldo a la Fecha" and Count - 3 is "Dias Vencidos", both parsed from
        ' formatted text using the current culture. A row adds to the overdue sum only when its
        ' days overdue are above zero; rows of 600 at 10 days and 400 at 0 days give a total of
        ' 1,000 and 600 overdue.
        For Each renglon As DataRow In detalle.Rows
            Dim stot As Decimal = Convert.ToDecimal(renglon(detalle.Columns.Count - 1))
            Dim dvenc As Decimal = Convert.ToDecimal(renglon(detalle.Columns.Count - 3))
            saldo += stot
            If dvenc > 0 Then
                saldovenc += stot

            End If
        Next
        ' The overdue share as a percentage. For example, 250 overdue out of 1,000 total gives
        ' 25.00; a zero total leaves it at 0.00.
        If saldo <> 0 Then SaldoENCperc = (saldovenc * 100) / saldo
        ' Every header row gets the same three totals computed above.
        Dim st = SP_ReporteInfoCliente(txtCliente.Text)
        While st.Read()
            Dim fila As DataRow = dt.NewRow()

            fila("Empresa") = st("empresa").ToString()
            fila("RFC_Empresa") = st("RFCE").ToString()
            fila("Logo") = st("Logo")
            fila("Direccion_1") = st("DE1").ToString()
            fila("Direccion_2") = st("DE").ToString()
            fila("IdCliente") = st("id_cliente").ToString()
            fila("RFCCliente") = st("rfc").ToString()
            fila("NombreCliente") = st("nombre").ToString()
            fila("Direccion_C") = st("Direccion").ToString()
            fila("FechaConsulta") = st("Fecha").ToString()
            fila("DiasCredito") = st("plazo").ToString()
            fila("SaldoTotal") = "$ " + saldo.ToString("N2")
            fila("SaldoVencido") = "$ " + saldovenc.ToString("N2")
            fila("SaldoVencidoPor") = SaldoENCperc.ToString("N2") + " %"

            dt.Rows.Add(fila)
        End While
        st.Close()
        ' The date uses Spanish month names: day, full month name and four-digit year, separated
        ' by hyphens.
        Dim FechaFin = DpFechaFin.Value.ToString("dd-MMMM-yyyy", New System.Globalization.CultureInfo("es-ES"))
        ' Sorts invoices newest first by parsing the dd/MM/yyyy text written by RellenaGrid.
        ' CopyToDataTable throws when the detail table has no rows.
        Dim doc = detalle.AsEnumerable().OrderByDescending(Function(row) DateTime.ParseExact(row(2).ToString(), "dd/MM/yyyy", CultureInfo.InvariantCulture)).CopyToDataTable()
        Dim reporteWeb As New torreVio.EdoCuenta_Web
        reporteWeb.GenerarReporte(dt, doc, FechaFin)
    End Sub

    ''' <summary>
    ''' Re-runs the query first, then checks that a customer name and id are set and that the grid
    ''' has detail rows. It opens the contact picker for that customer and sends only if the picker
    ''' left at least one address in Glb_ContactosEmail.
    ''' </summary>
    Private Sub cmdEnviarEmailContactos_Click(sender As Object, e As EventArgs) Handles cmdEnviarEmailContactos.Click

        'Con la opcion de correo electronico mostramos un listado de contactos del cliente
        'para seleccionar a quien queremos enviar el mensaje
        CmdRefrescar_Click(Nothing, Nothing)
        If String.IsNullOrEmpty(txtNombreCliente.Text) Then
            MsgBox("Seleccione un cliente a exportar")
            Exit Sub
        End If

        If String.IsNullOrEmpty(txtCliente.Text) Then
            MsgBox("Seleccione un cliente a exportar")
            Exit Sub
        End If

        If Grid.Rows.Count <= 1 Then
            MsgBox("No se puede generar el reporte, la tabla esta vacia.")
            Exit Sub
        End If

        Dim sCliente As String
        sCliente = txtCliente.Text

        frmSelContactos.txtCodigoCliProv.Text = sCliente.Trim
        frmSelContactos.chkTipo.Checked = True
        frmSelContactos.ShowDialog()

        If Glb_ContactosEmail IsNot Nothing Then
            If Glb_ContactosEmail.Count > 0 Then
                'llamamos al procedimiento que envia el edo de cuenta
                EnviarEdoCuento()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Sends from the current user's address with a fixed Spanish body, addressed to each selected
    ''' contact, with the user on copy. The attachment is the PDF from CorizacionWebRetorno. The PDF
    ''' is deleted after a successful send, and any error jumps to errores.
    ''' </summary>
    Private Sub EnviarEdoCuento()
        On Error GoTo errores
        Dim mail As MailMessage
        Dim clientMail As SmtpClient
        Dim sorigen As String = ""
        Dim sdestino As String = ""
        Dim deCopia As String = ""
        Dim sSubject As String = ""
        Dim contador As Integer = 0

        sSubject = "Estado De Cuenta - " + txtNombreCliente.Text

        sorigen = Glb_MailUsuario
        'validamos que el correo del usuario no este vacio 
        If sorigen.Trim.Length <= 0 Then
            MsgBox("El usuario actual no tiene una cuenta de correo asignada, no es posible enviar la cotizacion por correo", MsgBoxStyle.Critical, "Imposible Continuar")
            Exit Sub
        End If

        ' The user's own address is both sender and first recipient, so the user also gets a copy
        ' of every message.
        deCopia = Glb_MailUsuario

        mail = New MailMessage(sorigen, deCopia)
        ' The Sender header uses the account that the SMTP client authenticates with below.
        mail.Sender = New MailAddress(sMailDWH.Trim)
        mail.Subject = sSubject

        ' Construir el cuerpo del mensaje dinámicamente
        Dim Body As String = ""

        ' Agregar saludo y presentación
        Body += "Estimado/a " + txtNombreCliente.Text + vbNewLine

        Body += "Le compartimos el estado de cuenta correspondiente al día " + DpFechaFin.Value.ToShortDateString + vbNewLine

        ' Agregar párrafo explicativo
        Body += "Para cualquier duda o aclaración, no dude en contactarnos." + vbNewLine

        Body += vbNewLine
        Body += "Agradecemos su preferencia." + vbNewLine

        ' Agregar cierre cordial
        Body += vbNewLine
        Body += "Saludos cordiales."

        'asignamos el cuerpo del mensaje
        mail.Body = Body

        'luego verificamos los contactos que hayan seleccionado
        If iContactosSeleccionados > 0 Then
            While contador <= iContactosSeleccionados - 1
                'agregamos todos los destinatarios de la lista
                sdestino = sdestino + Glb_ContactosEmail(contador).Trim + ";"
                mail.CC.Add(deCopia)
                mail.To.Add(Glb_ContactosEmail(contador).Trim)
                contador += 1
            End While

            If iContactosSeleccionados > 0 Then
                ' Shows the semicolon-joined address list for confirmation; answering No ends the
                ' method before the PDF is built.
                If MsgBox("Se enviara el correo a los suiguientes destinatarios: " + sdestino, MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Deseas Continuar?") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

        ElseIf iContactosSeleccionados = 0 Then
            ' With no contacts, the only recipient is the user's own address from the constructor.
            If MsgBox("No seleccionaste ningun contacto, deseas enviar el " + sSubject + " unicamente al usuario actual ?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Envio de Correo Electronico") = MsgBoxResult.No Then
                Exit Sub
            End If
        Else
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        ' CorizacionWebRetorno signals failure with the text "NA" instead of a path.
        Dim rutaPdf = CorizacionWebRetorno()
        If rutaPdf = "NA" Then
            Cursor = Cursors.Default
            MsgBox("Error al generar PDF.")
            Exit Sub
        End If
        'geneamos los archivos
        Dim attachment1 As System.Net.Mail.Attachment
        ' The attachment reads the PDF from disk, so it is disposed after Send to release the file
        ' before it is deleted below.
        attachment1 = New System.Net.Mail.Attachment(rutaPdf)
        mail.Attachments.Add(attachment1)

        'configuración de dominio local
        clientMail = New SmtpClient(sDominioMail)
        clientMail.Port = 26
        mail.IsBodyHtml = True

        clientMail.EnableSsl = True
        'agregamos la autenticacion
        clientMail.Credentials = New System.Net.NetworkCredential(sMailDWH.Trim, sPassDWHMail.Trim)

        'enviamos el mensaje
        clientMail.Send(mail)

        attachment1.Dispose()

        Cursor = Cursors.Default
        MessageBox.Show("📤 ¡Correo enviado correctamente al cliente! 🎉 " & vbNewLine & "Gracias por usar el sistema. 😊", "Confirmación de Envío", MessageBoxButtons.OK, MessageBoxIcon.Information)

        If File.Exists(rutaPdf) Then
            File.Delete(rutaPdf)
        End If


        Exit Sub
' Restores the cursor and shows the error text.
errores:
        Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error al intentar enviar cotizacion por correo")

    End Sub
    ''' <summary>
    ''' Repeats CorizacionWeb step for step, but returns whatever GenerarReporteRetorno returns;
    ''' EnviarEdoCuento uses that as the PDF path and treats "NA" as failure.
    ''' </summary>
    Private Function CorizacionWebRetorno() As String
        Dim dt As New DataTable()
        dt.Columns.Add("Empresa", GetType(String))
        dt.Columns.Add("RFC_Empresa", GetType(String))
        dt.Columns.Add("Logo", GetType(Byte()))
        dt.Columns.Add("Direccion_1", GetType(String))
        dt.Columns.Add("Direccion_2", GetType(String))
        dt.Columns.Add("IdCliente", GetType(String))
        dt.Columns.Add("RFCCliente", GetType(String))
        dt.Columns.Add("NombreCliente", GetType(String))
        dt.Columns.Add("Direccion_C", GetType(String))
        dt.Columns.Add("FechaConsulta", GetType(String))
        dt.Columns.Add("DiasCredito", GetType(String))
        dt.Columns.Add("SaldoTotal", GetType(String))
        dt.Columns.Add("SaldoVencido", GetType(String))
        dt.Columns.Add("SaldoVencidoPor", GetType(String))

        Dim detalle As New DataTable()
        detalle.Columns.Add("Sucursal", GetType(String))
        detalle.Columns.Add("Folio", GetType(String))
        detalle.Columns.Add("Fecha Factura", GetType(String))
        detalle.Columns.Add("Fecha Vencimiento", GetType(String))
        detalle.Columns.Add("Dias Vencidos", GetType(String))
        detalle.Columns.Add("Dias Cartera", GetType(String))
        detalle.Columns.Add("Saldo a la Fecha", GetType(String))

        For Each row As DataGridViewRow In Grid.Rows
            If Not row.IsNewRow Then ' Asegura que no es la última fila vacía que a veces se crea por defecto.
                If Not String.IsNullOrEmpty(row.Cells(0).Value?.ToString()) Then
                    Dim fila As DataRow = detalle.NewRow()

                    fila("Sucursal") = row.Cells(0).Value?.ToString()
                    fila("Folio") = row.Cells(7).Value?.ToString()
                    fila("Fecha Factura") = row.Cells(10).Value?.ToString()
                    fila("Fecha Vencimiento") = row.Cells(11).Value?.ToString()
                    fila("Dias Vencidos") = row.Cells(12).Value?.ToString()
                    fila("Dias Cartera") = row.Cells(13).Value?.ToString()
                    fila("Saldo a la Fecha") = row.Cells(16).Value?.ToString()

                    detalle.Rows.Add(fila)
                End If
            End If
        Next

        Dim saldo As Decimal = 0
        Dim saldovenc As Decimal = 0
        Dim SaldoENCperc As Decimal = 0
        For Each renglon As DataRow In detalle.Rows
            Dim stot As Decimal = Convert.ToDecimal(renglon(detalle.Columns.Count - 1))
            Dim dvenc As Decimal = Convert.ToDecimal(renglon(detalle.Columns.Count - 3))
            saldo += stot
            If dvenc > 0 Then
                saldovenc += stot

            End If
        Next
        ' Same overdue percentage as in CorizacionWeb; a zero total leaves it at 0.00.
        If saldo <> 0 Then SaldoENCperc = (saldovenc * 100) / saldo
        Dim st = SP_ReporteInfoCliente(txtCliente.Text)
        While st.Read()
            Dim fila As DataRow = dt.NewRow()

            fila("Empresa") = st("empresa").ToString()
            fila("RFC_Empresa") = st("RFCE").ToString()
            fila("Logo") = st("Logo")
            fila("Direccion_1") = st("DE1").ToString()
            fila("Direccion_2") = st("DE").ToString()
            fila("IdCliente") = st("id_cliente").ToString()
            fila("RFCCliente") = st("rfc").ToString()
            fila("NombreCliente") = st("nombre").ToString()
            fila("Direccion_C") = st("Direccion").ToString()
            fila("FechaConsulta") = st("Fecha").ToString()
            fila("DiasCredito") = st("plazo").ToString()
            fila("SaldoTotal") = "$ " + saldo.ToString("N2")
            fila("SaldoVencido") = "$ " + saldovenc.ToString("N2")
            fila("SaldoVencidoPor") = SaldoENCperc.ToString("N2") + " %"

            dt.Rows.Add(fila)
        End While
        st.Close()
        Dim FechaFin = DpFechaFin.Value.ToString("dd-MMMM-yyyy", New System.Globalization.CultureInfo("es-ES"))
        ' Newest invoice first, the same ordering as in CorizacionWeb; an empty detail table makes
        ' CopyToDataTable throw.
        Dim doc = detalle.AsEnumerable().OrderByDescending(Function(row) DateTime.ParseExact(row(2).ToString(), "dd/MM/yyyy", CultureInfo.InvariantCulture)).CopyToDataTable()
        Dim eca As New torreVio.EdoCuenta_Web
        Return eca.GenerarReporteRetorno(dt, doc, FechaFin)
    End Function
End Class
