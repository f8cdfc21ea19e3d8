' Shows daily collection documents for a date range in a grid, filtered by branch, client and
' status, and ends the list with a yellow grand-total row. Load fills the filter combos and sets
' the start date to the first of the month. The refresh button runs RellenaGrid, which turns "all"
' choices into "0", reads rows from RPT_SP_COBRANZADIARIA and adds up Total. The client box is
' padded and looked up when it loses focus, and its name comes back through Glb_NombreCliente.
' After a confirmation, the grid can be exported to Excel.
Imports CrystalDecisions.CrystalReports.Engine

Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Web

Imports System.Data
Imports System.Data.SqlClient



Public Class frmFactCobranzaDiaria

    Dim Periodo1 As String
    Dim Periodo2 As String
    Dim Periodo3 As String
    Dim Periodo4 As String
    Dim Periodo5 As String
    Dim TotSaldo As Decimal
    Dim TotSaldoNormal As Decimal
    Dim TotSaldoVencido As Decimal
    Dim TotSaldoxAplicar As Decimal
    Dim TotSaldo1 As Decimal
    Dim TotSaldo2 As Decimal
    Dim TotSaldo3 As Decimal
    Dim TotSaldo4 As Decimal
    Dim TotSaldo5 As Decimal
    ''' <summary>
    ''' Set to 0 while Load fills the combos and to 1 once it finishes.
    ''' </summary>
    Dim iMon As Integer
    Dim Cliente As String
    Dim NombreCliente As String
    Dim dtRptCFDI_Factura As New dsClientes.RptCFDI_33ADataTable
    Dim RowTemDetalle As DataRow

    Private Sub FormateaGrid()

    End Sub

    Private Sub frmSaldosClientes_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        VOficina.btnMostrar(cmdRefrescar)

        iMon = 0

        FormateaGrid()

        pubRellenarCboSucursales(CboSucursalConsulta, True, Glb_TipoSucursales_Clientes)

        CboOrdenConsulta.SelectedIndex = 0
        pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)

        pubRellenarCboVendedores(CboVendedor, True, "", "")

        VOficina.pubRellenarCboTiposPago(CboTipoPago, 1)

        ' Steps back Day-1 days to the first of the month, e.g. on the 17th AddDays(-16) gives the
        ' 1st.
        DpFechaIni.Value = Now.Date.AddDays(-Now.Day + 1)

        CboMoneda.SelectedValue = "MXN"
        CboEstatus.SelectedValue = "TODOS"
        CboEstatus.Text = "TODOS"

        iMon = 1

    End Sub


    Private Sub frmSaldosClientes_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
        ' Any error raised while setting the heights is ignored, so resizing never shows a
        ' message.
        On Error Resume Next
        SSTab.Height = Me.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 30
    End Sub

    Private Sub CmdRefrescar_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Sub RellenaGrid()
        On Error GoTo L0

        Dim Rs As SqlDataReader
        Dim RowData As Integer

        Dim sucursal As String

        Dim TotalGral As Decimal


        TotalGral = 0

        Dim Fecha_Ini As String = DpFechaIni.Value.ToString("yyyy-MM-dd")
        Dim Fecha_Fin As String = DpFechaFin.Value.ToString("yyyy-MM-dd")

        Dim sCliente As String
        ' An empty box or "0" both reach the query as "0".
        If txtCliente.Text = "0" Or txtCliente.Text = "" Then
            sCliente = "0"
        Else
            sCliente = txtCliente.Text
        End If

        If Trim(UCase(CboSucursalConsulta.Text)) = "TODOS" Or Trim(UCase(CboSucursalConsulta.Text)) = "TODAS" Or Trim(UCase(CboSucursalConsulta.Text)) = "0" Then
            sucursal = "0"
        Else
            sucursal = CboSucursalConsulta.Text
        End If

        If Trim(UCase(CboMoneda.Text)) = "MXN Pesos" Then

        End If

        Dim sEstatus As String
        If Trim(UCase(CboEstatus.Text)) = "TODOS" Or Trim(UCase(CboEstatus.Text)) = "" Then
            sEstatus = "0"
        Else
            sEstatus = CboEstatus.Text
        End If


        ' Dates are sent as yyyy-MM-dd strings, and the start date keeps only its date part.
        Rs = RPT_SP_COBRANZADIARIA(Fecha_Ini, Fecha_Fin, sucursal, sCliente, sEstatus)

        RowData = 0

        Me.Cursor = Cursors.WaitCursor

        Grid.Rows.Clear()

        Barra.Value = 0
        If Rs.HasRows Then
            While Rs.Read
                ' Maximum grows with the rows read, so after row k the bar holds k out of k+1 and
                ' stays within range without a row count.
                Barra.Value = RowData
                Grid.Rows.Add(Rs("fecha"), Rs("id_cliente"), Rs("Nombre"), Rs("tipodoc"), Rs("Numero"), Rs("Descripcion"), Rs("id_sucursal"), Rs("concepto"), Rs("total"), Rs("c_moneda"), Rs("sestatus"))
                RowData = RowData + 1
                TotalGral = TotalGral + Rs("Total")

                Barra.Value = Barra.Value + 1
                Barra.Maximum = RowData + 1
            End While
        End If

        Me.Cursor = Cursors.Default


        ' This extra row is always appended, even when the query returns nothing, and only its
        ' Col_Total cell holds the sum, formatted as currency with 2 decimals.
        Grid.Rows.Add()
        Grid.Rows(Grid.Rows.Count - 1).Cells("Col_Total").Value = FormatCurrency(TotalGral, 2)
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow
        Barra.Value = Barra.Maximum

        Rs.Close()
        Rs = Nothing

        Exit Sub

' Any error above lands here, which restores the cursor and bar and closes the reader if it was
' opened.
L0:
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        If Rs IsNot Nothing Then Rs.Close()
        Rs = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")

    End Sub

    Private Sub BtnExporta_a_Excel_Click(sender As System.Object, e As System.EventArgs) Handles BtnExporta_a_Excel.Click
        Dim Rta As Integer
        Rta = MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Exportar a Excel")

        If Rta = vbYes Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Grid)

            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub CmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles CmdSalir.Click
        ' Reset closes any files opened through the VB file functions before the form closes.
        Reset()
        Me.Close()

    End Sub

    Private Sub txtCliente_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCliente.TextChanged
        ' Non-numeric text is wiped, so the box holds only a number or nothing.
        If Not IsNumeric(txtCliente.Text) And Trim(txtCliente.Text) <> "" Then
            txtCliente.Text = ""
        End If
    End Sub

    Private Sub TxtCliente_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtCliente.GotFocus
        pubResalta(txtCliente)
    End Sub

    Private Sub TxtCliente_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCliente.KeyDown
        If IsNumeric(txtCliente.Text) Then
            If (e.KeyCode = Keys.Enter) And IsNumeric(txtCliente.Text) Then
                ' Enter pads to four digits, e.g. "25" becomes "0025"; moving focus then fires
                ' LostFocus, which pads again to "000025".
                txtCliente.Text = String.Format("{0:0000}", CInt(txtCliente.Text))
                BtnBuscarCliente.Focus()
            End If
        End If
    End Sub

    Private Sub TxtCliente_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCliente.KeyPress
        ' Enter is marked handled so it is not processed as a typed character.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TxtCliente_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtCliente.LostFocus

        ' Text that is not a number becomes "000000", so the CInt below always succeeds, e.g. "7"
        ' becomes "000007".
        If Not IsNumeric(txtCliente.Text) Then
            txtCliente.Text = "000000"
        End If
        txtCliente.Text = String.Format("{0:000000}", CInt(txtCliente.Text))

        ' The lookup returns its result in Glb_NombreCliente rather than as a return value.
        CLI_SP_TraerDatosxCliente(Trim(txtCliente.Text))
        txtNombreCliente.Text = Glb_NombreCliente

    End Sub

    Private Sub BtnBuscarCliente_Click(sender As System.Object, e As System.EventArgs) Handles BtnBuscarCliente.Click
        ' The picked client is read from Glb_IdCliente and Glb_NombreCliente after the modal
        ' dialog closes, and errors are ignored.
        On Error Resume Next

        frmSelCliente.ShowDialog()
        txtCliente.Text = Glb_IdCliente
        txtNombreCliente.Text = Glb_NombreCliente
        cmdRefrescar.Focus()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

    End Sub

    Private Sub Grid_SortCompare(sender As Object, e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles Grid.SortCompare
        ' Column comparisons are passed to the shared OrdenaGrid routine.
        OrdenaGrid(sender, e)
    End Sub

    Private Sub frmFactCobranzaDiaria_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated

    End Sub

    Private Sub frmFactCobranzaDiaria_Deactivate(sender As Object, e As EventArgs) Handles MyBase.Deactivate

    End Sub
End Class
