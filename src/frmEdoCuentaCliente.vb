''' <summary>
''' Shows one customer's account statement in a grid. The customer code is validated and padded, and
''' the customer's header data is loaded. The rows come from a query over the customer ledger, which
''' is filtered by date range, branch, row type (document or movement) and currency. RellenaGrid
''' walks those rows to keep a running balance, overdue and pending totals, and row colours.
''' RellenaGrid builds the query through EstableceSql, and both read the same filter controls, so a
''' new filter needs a clause there and a parameter here. Clicking the first cell of a movement row
''' opens the application dialog and reloads the grid afterwards. The report path fills a Crystal
''' report's header formulas from a customer query and its rows from a detail query that uses the
''' same filters.
''' </summary>
Public Class frmEdoCuentaCliente
    ''' <summary>
    ''' Running figures for the current load. RellenaGrid zeroes them before reading, so repeated
    ''' refreshes do not add to earlier results.
    ''' </summary>
    Dim SaldoInicial, Saldo, SaldoVencido, TotSaldoVencido As Decimal, DiasVencido As Integer
    Dim NumCargos, NumAbonos As Integer
    Dim TotCargos, TotAbonos As Decimal
    Dim Cargo, Abono As Decimal
    Private FechaVence As String
    ''' <summary>
    ''' Data source for the Crystal report. Each GenerarReporte run replaces it with the table built
    ''' by GeneraReporteEdoctacliente.
    ''' </summary>
    Private DtEdoctacliente As New dsClientes.RptEdoCuentaClienteDataTable()

    ''' <summary>
    ''' Per-row outstanding amount, split by kind. A document row ('D') fills SaldoDocto and a
    ''' movement row ('M') fills SaldoMovto; the other one stays zero for that row.
    ''' </summary>
    Private SaldoDocto As Decimal
    Private SaldoMovto As Decimal
    Private TotSaldoDocto As Decimal
    Private TotSaldoMovto As Decimal
    ''' <summary>
    ''' Set to 0 in Load while the combos are being filled and to 1 once they are ready.
    ''' </summary>
    Dim iMon As Integer

    ''' <summary>
    ''' Keys of the grid row clicked in Grid_CellContentClick, which are handed to the application
    ''' dialog.
    ''' </summary>
    Private Cliente As String
    Private Cve_Movimiento As String
    Private Cve_Documento As String
    Private Cve_Docto As String
    Private TipoDocto As String

    ''' <summary>
    ''' Columns are looked up by designer name, and Columns("name") throws if a column is renamed.
    ''' Dates and codes are centred and amounts are right-aligned.
    ''' </summary>
    Private Sub FormateaGrid()
        Grid.Columns("Col_dtFecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColCve_Documento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColCveDocto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("Col_dtFechaVence").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColDiasVence").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Grid.Columns("Col_deCargo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("Col_deAbono").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("Col_deSaldo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("Col_deSaldoVencido").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("Col_deSaldoMovto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Grid.Columns("Col_deImpIva").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("Col_deImporte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("Col_deDescuento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("Col_deSubtotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Grid.Columns("Col_dtFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColId_Usuario").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' The combos are filled before the preset branch and customer are applied, so the preset text
    ''' can match an existing item. A customer code already present in txtCliente triggers an
    ''' immediate load.
    ''' </summary>
    Private Sub frmXmlEdoCuentaCliente_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        iMon = 0
        VOficina.btnMostrar(cmdRefrescar)
        FormateaGrid()

        ' The type combo starts at its first entry. EstableceSql adds a CveDocto filter only when
        ' this text is DOCUMENTO or MOVIMIENTO.
        CmbTipoaMostrar.SelectedIndex = 0

        CatalogosSAT.pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        ' Default currency. Its selected value becomes @c_Moneda in RellenaGrid.
        CboMoneda.SelectedValue = "MXN"

        Conexiones.pubRellenarCboSucursales(CboSucursalConsulta, True, NetVariables.Glb_TipoSucursales_Clientes)
        iMon = 1

        ' A branch text passed in through txtSuc preselects the branch combo by its display text.
        If Len(Trim(txtSuc.Text)) > 0 Then
            CboSucursalConsulta.Text = txtSuc.Text
        End If

        If txtCliente.Text.Trim.Length > 0 Then
            RellenaGrid()
        End If

    End Sub

    ''' <summary>
    ''' The tab fills the form less a 40-pixel margin, and the grid takes what remains below the
    ''' filter frame. Errors during resizing are skipped.
    ''' </summary>
    Private Sub frmXmlEdoCuentaCliente_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        On Error Resume Next

        SSTab.Height = Me.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 40
    End Sub

    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click

        ' A result of zero or less is treated as not found, and the grid is left unchanged.
        If Conexiones.ExisteCliente(Trim(txtCliente.Text), "", "") <= 0 Then
            MsgBox("El Numero de cliente especificado no se localizo en la base de datos, verifica codigo de cliente para continuar",
                   MsgBoxStyle.Critical,
                   "Cliente no Localizado")
            Exit Sub
        End If

        RellenaGrid()
    End Sub
    ''' <summary>
    ''' Builds only the statement text; values are supplied as parameters by RellenaGrid. Only rows
    ''' with status REVOCADO or ACTUALIZAD are read. DiasVence counts days from today to the due
    ''' date for rows with an outstanding balance and is 0 otherwise. For example, a due date ten
    ''' days ago gives -10, which RellenaGrid treats as overdue.
    ''' </summary>
    Private Function EstableceSql() As String
        Dim cSql As String = ""

        cSql = cSql & " Select         "
        cSql = cSql & " DateDiff( Day,  GetDate (), case when cta.saldodocto >0 then  "
        cSql = cSql & " Coalesce(FechaVence,getdate()) "
        cSql = cSql & " else getdate() end) As DiasVence, "
        cSql = cSql & "  Cve_Documento, numero as Folio,         "
        cSql = cSql & " Cta.Id_Cliente,   Fecha,         "
        ' Plazo is the term in days between issue and due date, and it is 0 when there is no due
        ' date.
        cSql = cSql & " Datediff(D,cta.fecha,coalesce(cta.fechavence,cta.fecha)) as Plazo,"
        cSql = cSql & "     coalesce(FechaVence,'') as FechaVence,    cta.tipodoc as tipodocto,     "
        cSql = cSql & " coalesce(Referencia,'') as Referencia,    Concepto,              cta.importe as subtotal, cta.iva as ImpIva, 0 as Descuento, cta.total ,      "
        cSql = cSql & " Cargo, Abono, coalesce(CveDocto,'')CveDocto ,"
        cSql = cSql & " SaldoDocto, Cta.sEstatus, Cta.Fum, Cta.id_Usuario"
        cSql = cSql & " From CLI_EdoCta Cta, Clientes C "
        cSql = cSql & " Where C.Id_Cliente = Cta.Id_Cliente AND  Cta.sEstatus  in ('REVOCADO','ACTUALIZAD') "

        cSql = cSql & " And Cta.Id_Cliente = @Id_Cliente"
        cSql = cSql & " And Cta.id_empresa = @Id_Empresa"

        ' When txtbandera holds "2", every optional filter is skipped, including dates, branch,
        ' type and currency. The query then returns the customer's whole ledger for the company.
        If txtbandera.Text <> "2" Then
            ' With the history box checked, the date range is ignored.
            If Not ChkHistorial.Checked Then
                cSql = cSql & " And Cta.Fecha >= @FechaIni "
                cSql = cSql & " And Cta.Fecha <= @FechaFin "
            End If

            ' A branch value of 0 means all branches, so no branch clause is added.
            If CboSucursalConsulta.SelectedValue <> 0 Then
                cSql = cSql & " And Cta.Id_sucursal   = @Id_Sucursal"
            End If

            If Trim(UCase(CmbTipoaMostrar.Text)) = "DOCUMENTO" Then
                cSql = cSql & " And CveDocto = 'D'"
            ElseIf Trim(UCase(CmbTipoaMostrar.Text)) = "MOVIMIENTO" Then
                cSql = cSql & " And CveDocto = 'M'"
            End If

            cSql = cSql & " And c_Moneda = @c_Moneda"
        End If

        ' Rows must come in date order because RellenaGrid accumulates the running balance in read
        ' order.
        cSql = cSql & " Order By Fecha Asc , CveDocto, cve_documento "
        Return cSql
    End Function

    ''' <summary>
    ''' Any error jumps to L0, which restores the cursor, closes the reader and shows the message.
    ''' Every parameter is added even when EstableceSql left its placeholder out of the text.
    ''' </summary>
    Private Sub RellenaGrid()
        On Error GoTo L0
        Dim cSql As String = ""

        cSql = EstableceSql()

        Dim cmd As New SqlClient.SqlCommand(cSql, Conexiones.Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Cliente", Trim(txtCliente.Text))
        cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa & "")
        cmd.Parameters.AddWithValue("@FechaIni", DpFechaIni.Value.Date)
        cmd.Parameters.AddWithValue("@FechaFin", DpFechaFin.Value.Date)
        cmd.Parameters.AddWithValue("@Id_Sucursal", CboSucursalConsulta.Text.Trim)
        cmd.Parameters.AddWithValue("@c_Moneda", Trim(CboMoneda.SelectedValue))
        ' The reader stays open on the shared connection until it is closed at the end or in L0.
        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader()
        ' Totals are reset so each refresh starts from zero.
        TotSaldoDocto = 0
        TotSaldoMovto = 0

        SaldoInicial = 0
        SaldoVencido = 0
        TotSaldoVencido = 0
        Saldo = 0
        DiasVencido = 0
        Dim iReng As Integer = 0

        NumAbonos = 0
        NumCargos = 0
        TotCargos = 0
        TotAbonos = 0
        Cargo = 0
        Abono = 0

        TxtSaldoInicial.Text = "0.00"
        TxtSaldoFinal.Text = "0.00"
        TxtSaldoVencido.Text = "0.00"

        Me.Cursor = Cursors.WaitCursor
        Grid.Rows.Clear()
        Barra.Value = 0

        SaldoInicial = 0
        Saldo = SaldoInicial
        Dim sAplicar As String = ""

        If Not ChkHistorial.Checked Then
            If SaldoInicial <> 0 Then
                If SaldoInicial > 0 Then
                    Cargo = SaldoInicial
                    TxtSaldoInicial.Text = FormatNumber(Cargo, 2)
                Else
                    Abono = SaldoInicial
                    TxtSaldoInicial.Text = FormatNumber(Abono, 2)
                End If

                Grid.Rows.Add("", Format(DpFechaIni.Value, "dd/MM/yyyy"), "SALDO INICIAL", FormatNumber(Cargo, 2), FormatNumber(Abono, 2), FormatNumber(SaldoInicial, 2), "SALDO INICIAL")

                Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Cyan
            End If
        End If

        If dr.HasRows Then


            While dr.Read()

                ' Running balance: each row adds its charge and subtracts its payment. For
                ' example, starting at 0, a charge of 1,000 gives 1,000, and a following payment
                ' of 400 gives 600.
                Saldo = (Saldo + dr("Cargo")) - dr("Abono")

                SaldoDocto = 0 'inicializamos SaldoDocto
                SaldoMovto = 0

                ' Movement rows keep their amount still to be applied in SaldoDocto. They are
                ' never counted as overdue, so the due-date values are cleared for them.
                If Trim(dr("CveDocto")) = "M" Then 'movimiento
                    SaldoMovto = dr("SaldoDocto") 'Hay que guardar Saldo en SaldoDocto ya que ahi se guarda el Saldo Por Aplicar
                    TotSaldoMovto += SaldoMovto
                    SaldoVencido = 0
                    DiasVencido = 0
                    FechaVence = ""
                Else
                    ' Document rows add their outstanding amount to TotSaldoDocto whether or not
                    ' they are overdue.
                    SaldoDocto = dr("SaldoDocto")
                    'CALCULAR SALDO VENCIDO POR DIAS DE VENCIMIENTO
                    TotSaldoDocto += SaldoDocto

                    ' A negative DiasVence means the due date has passed, so the whole outstanding
                    ' amount counts as overdue. For example, DiasVence -5 with SaldoDocto 250 adds
                    ' 250 to TotSaldoVencido and shows -5 days.
                    If dr("DiasVence") < 0 Then
                        FechaVence = Format(dr("FechaVence"), "dd/MM/yyyy")
                        SaldoVencido = dr("SaldoDocto")
                        TotSaldoVencido += SaldoVencido
                        DiasVencido = dr("DiasVence")

                    Else
                        SaldoVencido = 0
                        DiasVencido = 0
                        FechaVence = ""
                    End If
                End If
                'Pintar Renglon de informacion del estado de cuenta
                If Trim(dr("CveDocto")) = "M" And dr("SaldoDocto") > 0 Then
                    ' A movement with an amount still to apply is marked "Apl" in the first
                    ' column. That column is where Grid_CellContentClick reacts.
                    sAplicar = "Apl"
                Else
                    sAplicar = "."
                End If
                ' Values are positional, so their order must follow the grid's column order.
                Grid.Rows.Add(Trim(sAplicar),
                                  Format(dr("Fecha"), "dd/MM/yyyy"),
                                  Trim(dr("Cve_Documento")),
                                  FormatNumber(dr("Cargo"), 2),
                                  FormatNumber(dr("Abono"), 2),
                                  FormatNumber(Saldo, 2),
                                  Trim(dr("Concepto")),
                                  Trim(dr("Referencia")),
                                  Trim(FechaVence),
                                  FormatNumber(SaldoDocto, 2),
                                  FormatNumber(SaldoMovto, 2),
                                  FormatNumber(DiasVencido, 0),
                                  FormatNumber(dr("SubTotal"), 2),
                                  FormatNumber(dr("ImpIva"), 2),
                                  FormatNumber(dr("Descuento"), 2),
                                  FormatNumber(dr("Total"), 2),
                              Trim(dr("CveDocto")),
                              Trim(dr("TipoDocto")),
                              Format(dr("Fum"), "dd/MM/yyyy"),
                              Trim(dr("id_Usuario")),
                              Trim(dr("id_Cliente"))
                                  )


                'Inicio de Pintado de Renglon
                Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                ' Colour priority: a movement with an amount to apply is light cyan, then an
                ' overdue document is pink, then a document with a balance is green. Rows with
                ' nothing pending stay light yellow.
                If Trim(dr("CveDocto")) = "M" And dr("SaldoDocto") > 0 Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightCyan
                Else
                    'Revisar vencido
                    If SaldoVencido > 0 And DiasVencido < 0 Then
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightPink
                    Else
                        If dr("SaldoDocto") > 0 Then
                            Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGreen
                        End If
                    End If
                End If
                'Final de Pintado de Renglon
                'Totalizar Cargos y Abonos
                If Valor(dr("Cargo")) > 0 Then
                    ' Only positive amounts are counted. A row with both a charge and a payment
                    ' counts in both totals.
                    NumCargos += 1
                    TotCargos += dr("Cargo")
                End If
                If dr("Abono") > 0 Then
                    NumAbonos += 1
                    TotAbonos += dr("Abono")
                End If

                ' The bar's maximum is kept one above the row count, so setting Value never
                ' exceeds Maximum.
                iReng += 1
                Barra.Value = iReng
                Barra.Maximum = iReng + 1
            End While
        End If

        ' Footer row holding the row count, the initial balance, charge and payment counts with
        ' totals, the final balance, and the pending document and movement totals. It is always
        ' the last row, which the click handler skips and GenerarReporte reads.
        Grid.Rows.Add("", "Reng : " & FormatNumber(NumAbonos + NumCargos, 0), FormatNumber(SaldoInicial, 2), "(" & FormatNumber(NumCargos, 0) & ") " & FormatNumber(TotCargos, 2), "(" & FormatNumber(NumAbonos, 0) & ") " & FormatNumber(TotAbonos, 2), FormatNumber(Saldo, 2), "", "", "", FormatNumber(TotSaldoDocto, 2), FormatNumber(TotSaldoMovto, 2))

        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow

        TxtSaldoFinal.Text = FormatNumber(Saldo, 2)
        TxtSaldoVencido.Text = FormatNumber(TotSaldoVencido, 2)
        TxtSaldoPorAplicar.Text = FormatNumber(TotSaldoMovto, 2)
        ' SaldoDocto takes the value of the footer's Col_deSaldoVencido cell.
        SaldoDocto = Grid.Rows(Grid.Rows.Count - 1).Cells("Col_deSaldoVencido").Value.ToString

        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        ' The title shows the customer code and name and the number of ledger rows read, without
        ' the footer.
        Me.Text = "(" & Trim(txtCliente.Text) & ")" & "(" & Trim(txtNombreCliente.Text) & ") " & "(" & iReng & ") " & "Documentos y Movimientos Encontrados "

        dr.Close()
        dr = Nothing
        Exit Sub
' Error exit: the cursor and progress bar are restored before the message, and the reader is
' closed only if it was opened.
L0:
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        If dr IsNot Nothing Then dr.Close()
        dr = Nothing
        MsgBox(Err.Description, , "Error ( RellenaGrid )")

    End Sub
    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        ' Export runs only after the user confirms, and it works on what the grid currently shows,
        ' footer included.
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Call Conexiones.Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Reset()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Non-numeric text is wiped as it is typed. Clearing the box raises TextChanged again, which
    ''' then finds an empty string and does nothing.
    ''' </summary>
    Private Sub txtCliente_TextChanged(sender As Object, e As EventArgs) Handles txtCliente.TextChanged
        If Not IsNumeric(txtCliente.Text) And Trim(txtCliente.Text) <> "" Then
            txtCliente.Text = ""
        End If


    End Sub

    Private Sub TxtCliente_GotFocus(sender As Object, e As EventArgs) Handles txtCliente.GotFocus
        Call pubResalta(txtCliente)
    End Sub

    ''' <summary>
    ''' Enter pads a numeric code to four digits (57 becomes 0057) and moves focus to the search
    ''' button. LostFocus later pads the code to six digits.
    ''' </summary>
    Private Sub TxtCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCliente.KeyDown
        If IsNumeric(txtCliente.Text) Then
            If e.KeyCode = Keys.Return And IsNumeric(txtCliente.Text) Then
                txtCliente.Text = String.Format("{0:0000}", CInt(txtCliente.Text))
                BtnBuscarCliente.Focus()
            End If
        End If
    End Sub

    Private Sub TxtCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCliente.KeyPress
        ' Swallows Enter so the box does not act on it; KeyDown does the work.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' An empty box clears the name and stops. Otherwise the code is padded to six digits (57
    ''' becomes 000057), and non-numeric text becomes 000000 first. The customer is then fetched and
    ''' copied into the form.
    ''' </summary>
    Private Sub TxtCliente_LostFocus(sender As Object, e As EventArgs) Handles txtCliente.LostFocus
        'SI NO TRAE CLIENTE SI NO TRAE NADA EN LA CAJA SALGO SIN HACER NADA
        If Len(Trim(txtCliente.Text)) = 0 Then
            txtNombreCliente.Text = ""
            Exit Sub
        End If
        'SI NO ES NUMERICO EL CLIENTE TRAIGO LOS DATOS DEL CLIENTE DE DEFAULT
        If Not IsNumeric(txtCliente.Text) Then
            txtCliente.Text = "000000"
        End If

        'formateo del numero de ciente y traigo los datos
        txtCliente.Text = String.Format("{0:000000}", CInt(txtCliente.Text))
        Conexiones.CLI_SP_TraerDatosxCliente(Trim(txtCliente.Text))
        CargaDatosCliente()
    End Sub

    ''' <summary>
    ''' Reads the globals set by CLI_SP_TraerDatosxCliente, so it must run right after that call.
    ''' When Glb_iExisteCliente is not 1, the fields keep their previous values.
    ''' </summary>
    Private Sub CargaDatosCliente()

        On Error GoTo L0

        If Glb_iExisteCliente = 1 Then
            txtNombreCliente.Text = Glb_NombreCliente
            txtRfcCliente.Text = Glb_RfcCliente
            TxtEstatusCliente.Text = Glb_EstatusCliente
            TxtLimiteCredito.Text = Glb_LimiteCreditoCliente
            Reset()
            Exit Sub
        End If
        Exit Sub

L0:
        MsgBox(Err.Number.ToString + Err.Description)
        Exit Sub
    End Sub
    Private Sub CmdLimpiar_Click(sender As Object, e As EventArgs) Handles CmdLimpiar.Click
        ' Clears the totals, customer fields and grid, and puts the title back to its default,
        ' ready for a new customer.
        TxtSaldoFinal.Text = ""
        TxtSaldoInicial.Text = ""
        TxtSaldoVencido.Text = ""
        TxtSaldoPorAplicar.Text = ""
        TxtLimiteCredito.Text = ""
        txtRfcCliente.Text = ""
        TxtEstatusCliente.Text = ""
        txtTelefonoCliente.Text = ""
        TxtCelularCliente.Text = ""
        txtCliente.Text = ""
        txtNombreCliente.Text = ""
        Me.Text = "Estado de Cuenta General de Cliente"
        Grid.Rows.Clear()
        txtCliente.Focus()

    End Sub

    ''' <summary>
    ''' Acts only on column 0 of data rows; the footer, which is the last row, is excluded. Only
    ''' movement rows are handled. Their balance is read again from the database through
    ''' DameCliSaldoDocumento instead of being taken from the grid. The grid is reloaded whether or
    ''' not the dialog opens.
    ''' </summary>
    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick
        'Aplicar Movito a Documento en turno
        If Grid.CurrentCell.ColumnIndex = 0 And Grid.CurrentCell.RowIndex < Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then
            If Grid.Rows.Count < 1 Then
                MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
                Exit Sub
            End If

            ' Keys come from the cells RellenaGrid filled for the clicked row.
            Cliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCliente").Value.ToString
            TipoDocto = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColTipoDocto").Value.ToString
            Cve_Docto = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCveDocto").Value.ToString
            Cve_Movimiento = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString
            If Trim(Cve_Docto) = "M" Then
                If DameCliSaldoDocumento(Cliente, Cve_Movimiento, Cve_Docto, Nothing) > 0 Then
                    frmCliAplicacion.txtCliente.Text = Cliente
                    frmCliAplicacion.TxtCveMovimiento.Text = Cve_Movimiento
                    frmCliAplicacion.TxtCveDocto.Text = Cve_Docto
                    frmCliAplicacion.ShowDialog()
                    Call RellenaGrid()
                Else
                    MsgBox("El Movimiento de tipo : " & Trim(TipoDocto) & " Con Clave : " & Trim(Cve_Movimiento) &
               vbCr & "no cuenta con saldo pendiente por Aplicar, Accion Cancelada.", MsgBoxStyle.Information,
               "Movimiento Sin Saldo por Aplicar")
                    Call RellenaGrid()
                End If

            End If

        End If

    End Sub

    Private Sub BtnBuscarCliente_Click(sender As Object, e As EventArgs) Handles BtnBuscarCliente.Click
        ' Errors from the selector dialog or the lookup are ignored. The chosen id comes back
        ' through NetVariables.Glb_IdCliente.
        On Error Resume Next

        frmSelCliente.ShowDialog()
        txtCliente.Text = NetVariables.Glb_IdCliente
        Conexiones.CLI_SP_TraerDatosxCliente(Trim(txtCliente.Text))
        CargaDatosCliente()

        cmdRefrescar.Focus()
    End Sub

    Private Sub CmdReporte_Click(sender As Object, e As EventArgs) Handles CmdReporte.Click

        ' A report needs a customer code; an empty box sends focus back to it.
        If txtCliente.Text.Length <= 0 Then
            MsgBox("No es posible generar un reporte sin haber especificado el cliente, Verifica Codigo de Cliente Para Continuar",
                   MsgBoxStyle.Critical,
                   "Cliente Incorrecto para Reporte")
            txtCliente.Focus()
            Exit Sub
        End If
        Call GenerarReporte()

    End Sub

    ''' <summary>
    ''' The report file name is built from a global prefix, so each prefix needs its own .rpt in the
    ''' module's report folder. Header formulas come from the customer query, the overdue figure
    ''' from the grid footer, and the detail rows from GeneraReporteEdoctacliente.
    ''' </summary>
    Public Sub GenerarReporte()
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        Dim Documento As String

        NetVariables.NombreReporteCrystal = "rptEdoctaclientes_" & Glb_Prefijo_Reporte & ".rpt"

        If MsgBox("Deseas imprimir el estado de cuenta del cliente " & UCase(Me.txtCliente.Text) & " - " & UCase(Me.txtNombreCliente.Text), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Generar Reporte de MOVIMIENTO : " & Trim(Documento)) = MsgBoxResult.Yes Then

            Dim cSql As String
            Dim FrmImp As New FrmReporte
            Reporte.Load(IO.Path.Combine(NetVariables.GlbRutaAccesoReportes, NetVariables.Glb_Modulo, NetVariables.NombreReporteCrystal))

            DatosEmpresa(NetVariables.Glb_Id_Empresa)
            cSql = EstableceSqlReporteDatosCliente(Trim(txtCliente.Text), NetVariables.Glb_Id_Empresa, "pesos")

            Dim cmd As New SqlClient.SqlCommand(cSql, Conexiones.Glb_cnnServer)
            Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader()

            ' The footer must already be in the grid, so the report matches the last refresh.
            SaldoDocto = Grid.Rows(Grid.Rows.Count - 1).Cells("Col_deSaldoVencido").Value.ToString


            If dr.HasRows Then
                While dr.Read

                    ' Each value is wrapped in single quotes to make a Crystal string literal. If
                    ' several rows come back, the last row read sets the formulas.
                    Reporte.DataDefinition.FormulaFields.Item("idcliente").Text = "'" & Trim(dr("id_cliente")) & "'"
                    Reporte.DataDefinition.FormulaFields.Item("nombre").Text = "'" & Trim(dr("nombre")) & "'"
                    Reporte.DataDefinition.FormulaFields.Item("rfc").Text = "'" & Trim(dr("rfc")) & "'"
                    Reporte.DataDefinition.FormulaFields.Item("saldodocto").Text = "'" & SaldoDocto & "'"
                    ' Report dates are passed as yyyy/MM/dd text taken from the same pickers that
                    ' filter the grid.
                    Reporte.DataDefinition.FormulaFields.Item("fini").Text = "'" & Format(DpFechaIni.Value, "yyyy/MM/dd") & "'"
                    Reporte.DataDefinition.FormulaFields.Item("ffin").Text = "'" & Format(DpFechaFin.Value, "yyyy/MM/dd") & "'"
                End While
            End If
            dr.Close()
            dr = Nothing

            ' Detail rows replace the form-level table, which then becomes the report's data
            ' source.
            DtEdoctacliente = GeneraReporteEdoctacliente(NetVariables.Glb_Id_Empresa, Trim(Documento))

            Reporte.SetDataSource(DtEdoctacliente)
            FrmImp.Visor.ReportSource = Reporte
            FrmImp.WindowState = FormWindowState.Maximized
            FrmImp.Show()
        End If

    End Sub

    ''' <summary>
    ''' Builds the report table from a separate detail query that uses the same filter controls as
    ''' the grid. Saldo here is per row, charge minus payment, not a running total; a charge of 0
    ''' and a payment of 300 gives -300. It also overwrites the form-level Saldo. On error the table
    ''' is emptied and still returned.
    ''' </summary>
    Public Function GeneraReporteEdoctacliente(Id_Empresa As String, sMovimiento As String) As DataTable
        On Error GoTo L0


        Dim cSql As String
        cSql = EstableceSqlReporteEdoCtaCtbDetalle(Id_Empresa, txtCliente.Text, Format(DpFechaIni.Value, "yyyy/MM/dd"), Format(DpFechaFin.Value, "yyyy/MM/dd"), Trim(UCase(CmbTipoaMostrar.Text)), CboSucursalConsulta.Text.Trim, Trim(CboMoneda.SelectedValue), ChkHistorial.Checked)

        GeneraReporteEdoctacliente = New dsClientes.RptEdoCuentaClienteDataTable()

        Dim cmd As New SqlClient.SqlCommand(cSql, Conexiones.Glb_cnnServer)
        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader()
        GeneraReporteEdoctacliente.Rows.Clear()

        If dr.HasRows Then
            While dr.Read()

                Saldo = dr("Cargo") - dr("Abono")

                Dim myRow = GeneraReporteEdoctacliente.NewRow()
                myRow("Fecha") = dr("Fecha")
                ' The report's Cve_Documento column receives the Folio value.
                myRow("Cve_Documento") = Trim(dr("Folio"))
                myRow("Referencia") = Trim(dr("Referencia"))
                myRow("Concepto") = Trim(dr("Concepto"))
                myRow("Cargo") = Trim(dr("Cargo"))
                myRow("Abono") = Trim(dr("Abono"))
                myRow("Saldo") = Trim(Saldo)
                myRow("TipoDocto") = Trim(dr("TipoDocto"))
                ' The Estatus column receives the branch id.
                myRow("Estatus") = Trim(dr("id_sucursal"))

                GeneraReporteEdoctacliente.Rows.Add(myRow)

            End While
        End If

        dr.Close()
        dr = Nothing

        Exit Function
L0:
        If dr IsNot Nothing Then dr.Close()
        dr = Nothing
        GeneraReporteEdoctacliente.Rows.Clear()

        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( GeneraReporteEdoctacliente ) ")
    End Function

    Public Function CLI_SP_EDO_CTA_RPT(ByVal sdatos As System.Array) As String()
        Dim Mensaje(2) As String
        Dim oCmd As SqlClient.SqlCommand = Nothing

        On Error GoTo L0

        oCmd = New SqlClient.SqlCommand("CLI_SP_EDO_CTA_RPT", Glb_cnnServer)
        oCmd.CommandType = CommandType.StoredProcedure

        oCmd.Parameters.Add("@Id_Cliente", SqlDbType.NVarChar, 8)
        oCmd.Parameters("@Id_Cliente").Value = sdatos(2)
        oCmd.Parameters("@Id_Cliente").Direction = ParameterDirection.Input

        oCmd.Parameters.Add("@FechaIni", SqlDbType.DateTime)
        oCmd.Parameters("@FechaIni").Value = sdatos(5)
        oCmd.Parameters("@FechaIni").Direction = ParameterDirection.Input

        oCmd.Parameters.Add("@FechaFin", SqlDbType.DateTime)
        oCmd.Parameters("@FechaFin").Value = sdatos(6)
        oCmd.Parameters("@FechaFin").Direction = ParameterDirection.Input

        ' Output parameters; their values can be read only after ExecuteNonQuery returns.
        oCmd.Parameters.Add("@iError", SqlDbType.Int)
        oCmd.Parameters("@iError").Direction = ParameterDirection.Output

        oCmd.Parameters.Add("@msg", SqlDbType.NVarChar, 250)
        oCmd.Parameters("@msg").Direction = ParameterDirection.Output

        oCmd.ExecuteNonQuery()

        If oCmd.Parameters("@iError").Value <> 0 Then
            MsgBox("Error al Intentar Actualizar el documento [" + oCmd.Parameters("@msg").Value + "]",
                   MsgBoxStyle.Exclamation, "CLI_SP_ModificaCotizacion")
            Mensaje(0) = oCmd.Parameters("@iError").Value
            Mensaje(1) = oCmd.Parameters("@msg").Value
        Else
            Mensaje(0) = oCmd.Parameters("@iError").Value
            Mensaje(1) = oCmd.Parameters("@msg").Value
        End If
        CLI_SP_EDO_CTA_RPT = Mensaje
        oCmd = Nothing
        Exit Function

L0:     oCmd = Nothing
        MsgBox("Error: " & Err.Description, MsgBoxStyle.Exclamation, "CLI_SP_ModificaCotizacion")
    End Function

    Private Sub Grid_SortCompare(sender As Object, e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles Grid.SortCompare
        ' Sorting is handed to OrdenaGrid, which receives the comparison arguments unchanged.
        OrdenaGrid(sender, e)
    End Sub
End Class
