' Manages a form that loads a poliza report into DtPoliza, converts deposit amounts between
' dollars and pesos with a typed exchange rate, looks up and checks a supplier, and keeps a list
' of selected OC totals in ds.Tables(0). The OC list feeds the pesos deposit total, and
' TxtTotalDeposito_LostFocus is then called to carry that total on. Supplier data and OC choices
' come back through shared globals (Glb_Proveedor, Glb_CtaPro1, Glb_CtaPro2, Glb_EstatusProveedor,
' sOC_Sel, dTotal_OC_Sel), which are read right after the lookup or dialog call that precedes
' them.
Imports System.Data.SqlClient

Partial Public Class frmRegistroCompensasion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the query built by EstableceSqlPolizaCob and rebuilds DtPoliza from it. Each field is
    ''' trimmed, Fecha is written as yyyy/MM/dd, and Debe and Haber are written with two decimals.
    ''' Returns True when at least one row was read and False when the query returns nothing.
    ''' </summary>
    Private Function GeneraReportePolizaCob() As Boolean
        Dim flg_Error As Boolean = False
        Me.Cursor = Cursors.WaitCursor

        Dim piSqlCommand As String = EstableceSqlPolizaCob()

        Barra.Value = 0

        Dim n_Fila As Integer = 0
        Dim cmd As New SqlCommand(piSqlCommand, Conexiones.Glb_cnnServer())
        Dim dr As SqlDataReader = cmd.ExecuteReader

        DtPoliza.Rows.Clear()

        If dr.HasRows Then

            While dr.Read()
                rowTemp = DtPoliza.NewRow

                rowTemp.Item("Empresa") = Trim((dr.Item("id_empresa")))
                rowTemp.Item("Sucursal") = Trim(dr.Item("id_Sucursal"))
                rowTemp.Item("Fecha") = Format((dr.Item("Fecha")), "yyyy/MM/dd")
                rowTemp.Item("Poliza") = Trim((dr.Item("Poliza")))
                rowTemp.Item("Serie") = Trim((dr.Item("Serie")))
                rowTemp.Item("Numero") = Trim((dr.Item("Numero")))
                rowTemp.Item("Usuario") = Trim((dr.Item("Usuario")))
                rowTemp.Item("ConceptoPoliza") = Trim((dr.Item("PolConcepto")))
                rowTemp.Item("Referencia") = Trim((dr.Item("PolReferencia")))
                rowTemp.Item("Renglon") = Trim((dr.Item("Renglon")))
                rowTemp.Item("id_cuentaCtb") = Trim((dr.Item("id_cuentaCtb")))
                rowTemp.Item("Nombre") = Trim((dr.Item("Nombre")))
                rowTemp.Item("ConceptoDet") = Trim((dr.Item("Concepto")))
                rowTemp.Item("Debe") = FormatNumber(dr.Item("Debe"), 2)
                rowTemp.Item("Haber") = FormatNumber(dr.Item("Haber"), 2)

                DtPoliza.Rows.Add(rowTemp)

                ' Value is set before Maximum is raised, and it never goes past the old maximum.
                ' On the third row, for example, Value becomes 3 while Maximum is still 3, then
                ' Maximum becomes 4.
                n_Fila = n_Fila + 1
                Barra.Value = n_Fila
                Barra.Maximum = n_Fila + 1
            End While
            flg_Error = True
        End If
        ' Fills the bar even when there were no rows.
        Barra.Value = Barra.Maximum
        ' With SqlClient, the reader must be closed before the shared connection can run another
        ' command.
        dr.Close()
        dr = Nothing

        Me.Cursor = Cursors.Default
        Return flg_Error
    End Function

    Private Sub TxtTotalDepositoDolares_LostFocus(sender As Object, e As System.EventArgs) Handles TxtTotalDepositoDolares.LostFocus
        Dim dt As DataTable
        If Me.TxtTotalDepositoDolares.Text.Trim.Length > 0 Then
            Me.TxtTotalDepositoDolares.Text = FormatCurrency(Me.TxtTotalDepositoDolares.Text)
            ' Once a rate is typed, pesos are dollars times the rate, e.g. 100 × 17.50 = 1,750.00.
            If Me.txtTipoCambio.Text.Trim.Length > 0 Then Me.TxtTotalDepositoPesos.Text = FormatCurrency(CDbl(Me.TxtTotalDepositoDolares.Text) * CDbl(Me.txtTipoCambio.Text))
            ' The grid is filled with the amount in the currency chosen in CboMoneda, together
            ' with the account selected in CboCuentas.
            If UCase(Trim(Me.CboMoneda.Text)) = "DOLARES" Then
                dt = Rellena_Asistente("COMP_DLLS", CInt(CboCuentas.SelectedValue), CDbl(Me.TxtTotalDepositoDolares.Text))
            Else
                dt = Rellena_Asistente("COMP_PESOS", CInt(CboCuentas.SelectedValue), CDbl(Me.TxtTotalDepositoPesos.Text))
            End If

            Me.GridPoliza.DataSource = dt
        End If
    End Sub

    ''' <summary>
    ''' Converts in whichever direction the currency selection gives. It does nothing when the rate
    ''' box is empty.
    ''' </summary>
    Private Sub txtTipoCambio_LostFocus(sender As Object, e As System.EventArgs) Handles txtTipoCambio.LostFocus
        If Me.txtTipoCambio.Text.Trim.Length = 0 Then Exit Sub
        If UCase(Trim(Me.CboMoneda.Text)) = "DOLARES" Then
            ' Converts only when a rate is typed and an amount is already above zero.
            If Me.TxtTotalDepositoDolares.Text.Trim.Length > 0 AndAlso CDbl(Me.TxtTotalDepositoDolares.Text) > 0.0 Then
                Me.TxtTotalDepositoPesos.Text = FormatCurrency(CDbl(Me.TxtTotalDepositoDolares.Text) * CDbl(Me.txtTipoCambio.Text))
            End If
        Else
            If Me.TxtTotalDepositoPesos.Text.Trim.Length > 0 AndAlso CDbl(Me.TxtTotalDepositoPesos.Text) > 0.0 Then
                ' Pesos are divided by the rate, e.g. 1,750.00 / 17.50 = 100.00.
                Me.TxtTotalDepositoDolares.Text = FormatCurrency((CDbl(Me.TxtTotalDepositoPesos.Text) / CDbl(Me.txtTipoCambio.Text)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' On Error Resume Next means any failing step is skipped and the handler carries on.
    ''' Non-numeric input clears both the supplier code and the supplier name.
    ''' </summary>
    Private Sub TxtProovedor_LostFocus(sender As Object, e As System.EventArgs) Handles TxtProovedor.LostFocus
        On Error Resume Next

        If IsNumeric(Me.TxtProovedor.Text) = False Then
            Me.TxtProovedor.Text = ""
            Me.TxtNombreProveedor.Text = ""
            Exit Sub
        End If

        Me.TxtNombreProveedor.Text = TraeProveedor(Trim(Me.TxtProovedor.Text), "", "PROVEEDOR")

        ' These globals are read right after TraeProveedor, so they hold whatever values that
        ' lookup left in them.
        Me.txtCtaPro1.Text = Glb_CtaPro1
        Me.txtCtaPro2.Text = Glb_CtaPro2

        ' Only the first four letters are compared, so any status that begins with NORM after
        ' trimming and upper-casing passes.
        If Mid(UCase(Trim(Glb_EstatusProveedor)), 1, 4) <> "NORM" Then
            Beep()
            MsgBox("El Proveedor : " & Trim(Me.TxtProovedor.Text) & " - " & Trim(Me.TxtNombreProveedor.Text) & " No Presenta un Estatus NORMAL", vbCritical, "Proveedor no Valido")
            Me.TxtProovedor.Text = ""
            Me.TxtNombreProveedor.Text = ""
            Me.TxtProovedor.Focus()
        End If

    End Sub

    Private Sub TxtProovedor_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtProovedor.TextChanged
    End Sub

    ''' <summary>
    ''' Whatever Glb_Proveedor holds when the dialog closes is used, including its earlier value if
    ''' nothing new was chosen. Errors are ignored.
    ''' </summary>
    Private Sub BtnBuscarProveedor_Click(sender As Object, e As EventArgs) Handles BtnBuscarProveedor.Click
        On Error Resume Next

        frmSelProveedor.ShowDialog()

        Me.TxtProovedor.Text = Glb_Proveedor

        Me.TxtNombreProveedor.Text = TraeProveedor(Trim(Me.TxtProovedor.Text), "", "PROVEEDOR")

        Me.txtCtaPro1.Text = Glb_CtaPro1
        Me.txtCtaPro2.Text = Glb_CtaPro2
        Me.TxtProovedor.Focus()
    End Sub

    Private Sub cmdAgregaaOC_Click(sender As Object, e As EventArgs) Handles cmdAgregaaOC.Click
        ' The supplier code must be numeric and above zero before any OC can be listed.
        If Not IsNumeric(Me.TxtProovedor.Text.Trim) OrElse CDbl(Me.TxtProovedor.Text.Trim) <= 0 Then
            MsgBox("Debes especificar el Proveedor para mostrar las OC pendientes de recepcionar", vbExclamation, "")
            Exit Sub
        End If

        frmSelOC_Compensacion.TxtProovedor.Text = Me.TxtProovedor.Text
        frmSelOC_Compensacion.TxtNombreProveedor.Text = Me.TxtNombreProveedor.Text
        frmSelOC_Compensacion.Txt_Id_Sucursal.Text = Me.cboSucursal.Text

        frmSelOC_Compensacion.ShowDialog()

        ' A non-empty sOC_Sel means a selection was made. The row stores the display text and the
        ' numeric total, which become the list's DisplayMember and ValueMember.
        If sOC_Sel.Trim.Length > 0 Then
            ds.Tables(0).Rows.Add("OC : " & sOC_Sel & " Total : " & "$ " & FormatCurrency(dTotal_OC_Sel, 2), dTotal_OC_Sel)
            Me.LstListaOC.DataSource = ds.Tables(0)
            Me.LstListaOC.DisplayMember = ds.Tables(0).Columns.Item(0).Caption.ToString
            Me.LstListaOC.ValueMember = ds.Tables(0).Columns.Item(1).Caption.ToString.Trim
        End If


        Dim dTotalOC As Decimal = 0.0
        Dim nRow As Integer = 0

        ' The total is summed by selecting each list item in turn and reading its SelectedValue,
        ' e.g. 1,000.00 + 250.50 = 1,250.50. The last item stays selected.
        For nRow = 0 To (LstListaOC.Items.Count - 1)

            Me.LstListaOC.SelectedIndex = nRow
            dTotalOC = CDec(dTotalOC + Me.LstListaOC.SelectedValue)

        Next

        ' The Decimal is placed in the text box first and then reformatted as currency.
        Me.TxtTotalDepositoPesos.Text = dTotalOC
        Me.TxtTotalDepositoPesos.Text = FormatCurrency(Me.TxtTotalDepositoPesos.Text)

        ' Reuses the deposit handler so the new total flows on the same way a typed total does.
        Me.TxtTotalDeposito_LostFocus(sender, e)
    End Sub

    ''' <summary>
    ''' Removes the row at the list's selected index, so the list order must match the row order.
    ''' The total is then recomputed the same way as when an OC is added.
    ''' </summary>
    Private Sub cmdQuitarOC_Click(sender As Object, e As EventArgs) Handles cmdQuitarOC.Click

        If ds.Tables(0).Rows.Count > 0 Then
            ds.Tables(0).Rows.Item(LstListaOC.SelectedIndex).Delete()
            Me.LstListaOC.DataSource = ds.Tables(0)
            Me.LstListaOC.DisplayMember = ds.Tables(0).Columns.Item(0).Caption.ToString
            Me.LstListaOC.ValueMember = ds.Tables(0).Columns.Item(1).Caption.ToString.Trim

            Dim dTotalOC As Decimal = 0.0
            Dim nRow As Integer = 0

            For nRow = 0 To (LstListaOC.Items.Count - 1)

                Me.LstListaOC.SelectedIndex = nRow
                dTotalOC = CDec(dTotalOC + Me.LstListaOC.SelectedValue)

            Next

            Me.TxtTotalDepositoPesos.Text = dTotalOC
            Me.TxtTotalDepositoPesos.Text = FormatCurrency(Me.TxtTotalDepositoPesos.Text)

            Me.TxtTotalDeposito_LostFocus(sender, e)

        End If
    End Sub

End Class
