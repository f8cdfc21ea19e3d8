' Windows form that lists collection applications per invoice for a date range, currency, branch
' and client, and can export the list to Excel. The refresh button calls RellenaGrid, which sends
' the filters to a stored-procedure wrapper, loads the returned reader into a DataTable bound to
' the grid, and alternates row colours per invoice. The client box accepts only numbers, pads them
' with zeros and fills the client name from the shared NetVariables globals, either by a direct
' lookup or from the selection dialog.
Imports System.Data.SqlClient

Public Class FrmFacturasCobranzaAplicaciones
    Private Periodo1, Periodo2, Periodo3, Periodo4, Periodo5 As String
    Private TotSaldo, TotSaldoNormal, TotSaldoVencido, TotSaldoxAplicar, TotSaldo1, TotSaldo2, TotSaldo3, TotSaldo4, TotSaldo5 As Decimal
    Private iMon As Integer
    Private Cliente, NombreCliente As String
    Private dtRptCFDI_Factura As dsClientes.RptCFDI_33ADataTable = New dsClientes.RptCFDI_33ADataTable()
    Private RowTemDetalle As DataRow

    Private Sub FrmFacturasCobranzaAplicaciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        VOficina.btnMostrar(Me.cmdRefrescar)
        iMon = 0
        Me.Grid.DefaultCellStyle.BackColor = Color.AliceBlue
        Me.Grid.DefaultCellStyle.Font = New Font("Calibri", 8.25, FontStyle.Regular)
        Call Conexiones.pubRellenarCboSucursales(Me.CboSucursalConsulta, True, NetVariables.Glb_TipoSucursales_Clientes)
        Me.CboOrdenConsulta.SelectedIndex = 0
        Call CatalogosSAT.pubRellenarCboCatalogos(Me.CboMoneda, "MONEDA", False)
        Call VOficina.pubRellenarCboTiposPago(Me.CboTipoPago, 1)
        ' Sets the start date to the first day of the current month: on the 17th, AddDays(-17 + 1)
        ' moves back 16 days to the 1st.
        Me.DpFechaIni.Value = Now.Date.AddDays(-Now.Day + 1)
        Me.CboMoneda.SelectedIndex = 0
        iMon = 1
    End Sub

    Private Sub frmSaldosClientes_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Any error while resizing the tab and grid is ignored, so resizing never stops the form.
        On Error Resume Next
        Me.SSTab.Height = Me.Height - 40
        Me.Grid.Height = Me.SSTab.Height - Me.FrameConsultas.Height - 30
    End Sub

    Private Sub CmdRefrescar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        Call RellenaGrid()
    End Sub

    Private Sub RellenaGrid()
        On Error GoTo Err_Renamed

        Me.Grid.DataSource = Nothing
        Me.Grid.Rows.Clear()
        Dim dR As SqlDataReader
        Dim strSucursal, strCliente As String
        Dim strFechaInicio As String = Me.DpFechaIni.Value.ToString("yyyy-MM-dd HH:mm:ss")
        Dim strFechaFin As String = Me.DpFechaFin.Value.ToString("yyyy-MM-dd HH:mm:ss")
        ' An empty client box is sent as "0", the same value as a typed zero.
        If Me.txtCliente.Text = "0" Or Me.txtCliente.Text = "" Then strCliente = "0" Else strCliente = Me.txtCliente.Text
        If Trim(UCase(Me.CboSucursalConsulta.Text)) = "TODOS" Or Trim(UCase(Me.CboSucursalConsulta.Text)) = "TODAS" Or Trim(UCase(Me.CboSucursalConsulta.Text)) = "0" Then strSucursal = "0" Else strSucursal = Me.CboSucursalConsulta.Text
        strFechaFin = Conexiones.Pub_FechayHora_Str(CDate(strFechaFin), 2)
        dR = Conexiones.RPT_SP_FACT_COBRO_X_FACTURA(NetVariables.Glb_Id_Empresa, Me.CboMoneda.SelectedValue, strFechaInicio, strFechaFin, strSucursal, strCliente)

gotoLlena:

        Cursor = Cursors.WaitCursor

        Dim FacturaAnterior As String
        Dim ColorFactura As Color

        Me.Grid.Rows.Clear()
        ' The Using block disposes the reader after DataTable.Load has consumed it.
        Using dR
            Dim dtLibro As New DataTable
            dtLibro.Load(dR)
            If dtLibro.Rows.Count > 0 Then
                Me.Grid.DataSource = dtLibro

                FacturaAnterior = String.Empty
                ColorFactura = Color.AliceBlue

                ' Rows are banded by the value in the first column: the colour toggles only when
                ' that value changes, so rows of the same invoice share a colour. For invoices A,
                ' A, B, C the colours are White, White, AliceBlue, White. This groups correctly
                ' only when rows for the same invoice come back next to each other.
                For Each row As DataGridViewRow In Me.Grid.Rows
                    Dim Factura = row.Cells(0).Value.ToString

                    If Factura <> FacturaAnterior Then
                        ColorFactura = If(ColorFactura = Color.AliceBlue, Color.White, Color.AliceBlue)
                    End If

                    row.DefaultCellStyle.BackColor = ColorFactura
                    FacturaAnterior = Factura
                Next
            End If
        End Using
        Cursor = Cursors.Default
        Exit Sub
' On any error the cursor is restored and the reader is closed if still open before the message is
' shown.
Err_Renamed:
        Cursor = Cursors.Default
        If Not dR Is Nothing Then If Not dR.IsClosed Then dR.Close()
        dR = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
    End Sub

    Private Sub BtnExporta_a_Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExporta_a_Excel.Click
        Dim msg As String
        msg = "Deseas exportar la informacion mostrada en el Grid a Microsoft Excel"
        If MsgBox(msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = vbYes Then
            Cursor = Cursors.WaitCursor
            Call Conexiones.Exporta_a_Excel(Me.Grid)
            Cursor = Cursors.Default
        Else
            Exit Sub
        End If
    End Sub

    Private Sub CmdSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdSalir.Click
        Reset()
        Me.Close()
    End Sub

    Private Sub txtCliente_TextChanged(sender As Object, e As EventArgs) Handles txtCliente.TextChanged
        ' Any non-numeric, non-blank text is cleared immediately, so the box holds only numbers or
        ' nothing.
        If Not IsNumeric(Me.txtCliente.Text) And Trim(Me.txtCliente.Text) <> "" Then Me.txtCliente.Text = ""
    End Sub

    Private Sub TxtCliente_GotFocus(sender As Object, e As EventArgs) Handles txtCliente.GotFocus
        Call Conexiones.pubResalta(txtCliente)
    End Sub

    Private Sub TxtCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCliente.KeyDown
        If IsNumeric(Me.txtCliente.Text) Then
            If e.KeyCode = Keys.Enter And IsNumeric(Me.txtCliente.Text) Then
                ' Enter pads the number to four digits (7 becomes "0007") and moves focus to the
                ' search button.
                Me.txtCliente.Text = String.Format("{0:0000}", CInt(Me.txtCliente.Text))
                Me.BtnBuscarCliente.Focus()
            End If
        End If
    End Sub

    Private Sub TxtCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCliente.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            ' Marking the Enter character as handled keeps it from being passed on to the text
            ' box.
            e.Handled = True
        End If
    End Sub

    Private Sub TxtCliente_LostFocus(sender As Object, e As EventArgs) Handles txtCliente.LostFocus
        If IsNumeric(Me.txtCliente.Text) = False Then
            Me.txtCliente.Text = ""
            Me.txtNombreCliente.Text = ""
            Exit Sub
        Else
            ' On leaving the box, the number is padded to six digits (7 becomes "000007").
            Me.txtCliente.Text = String.Format("{0:000000}", CInt(Me.txtCliente.Text), "CLIENTE")
        End If
        ' The lookup fills NetVariables.Glb_NombreCliente, which is read on the next line, so this
        ' call must come first.
        Call Conexiones.CLI_SP_TraerDatosxCliente(Trim(Me.txtCliente.Text))
        Me.txtNombreCliente.Text = NetVariables.Glb_NombreCliente
    End Sub

    Private Sub BtnBuscarCliente_Click(sender As Object, e As EventArgs) Handles BtnBuscarCliente.Click
        On Error Resume Next
        ' After the dialog closes, the client id and name are read from the shared globals; errors
        ' are ignored so the form stays usable.
        frmSelCliente.ShowDialog()
        Me.txtCliente.Text = NetVariables.Glb_IdCliente
        Me.txtNombreCliente.Text = NetVariables.Glb_NombreCliente
        Me.cmdRefrescar.Focus()
    End Sub


End Class
