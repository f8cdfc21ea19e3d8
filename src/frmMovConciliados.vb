' Lists reconciled movements for one bank account from two tables, the book movements
' (Tesmovlibros, ClaveBanco 1) and the bank movements (TesMovBancos, ClaveBanco 2), filtered by a
' range of reconciliation dates and optional folio and amount filters. Loading fills the account
' combo and presets the date range; leaving the combo validates the account and the user's access
' to it. Refresh and un-reconcile both go through Rellena_Grid, which takes its SQL from
' EstableceSql2, loads rows into dtTempMovConciliados, binds that table to the grid and fills the
' per-side counts and sums. A grid click stores the row's folio in txtSelecFolio, which the
' un-reconcile button then sends to the stored procedure. The grid can also be exported to an
' Excel workbook, or a row's poliza opened in another form.
Imports System.IO
Imports Microsoft.Office.Interop

Public Class frmMovConciliados
    Dim id_Cuenta As String
    ''' <summary>
    ''' Picks which side EstableceSql2 queries: 0 builds both books and bank branches joined by
    ''' UNION, 1 only books, 2 only bank.
    ''' </summary>
    Dim Sel_Mostrar As Integer
    ''' <summary>
    ''' Picks the amount side filtered in EstableceSql2: 1 keeps rows with non-zero cargo, 2 rows
    ''' with non-zero abono, any other value keeps both sides.
    ''' </summary>
    Dim Sel_CarAbo As Integer
    Dim Cuenta As String
    Dim Id_Banco As String
    Dim Id_Empresa As String
    Dim Id_Sucursal As String
    Dim Moneda As String
    Dim Nombre As String
    Dim sCuenta As String '-- Cuenta del Banco Completa, para filtrar reportes
    Dim Sel_Orden1 As String
    Dim Sel_Orden2 As String
    Dim Sel_Sql1 As String
    Dim Sel_Sql2 As String

    ''' <summary>
    ''' Lower and upper bounds of the amount range; the range is only added to the SQL when at least
    ''' one of the two is non-zero.
    ''' </summary>
    Dim Sel_Valor1 As Decimal
    Dim Sel_Valor2 As Decimal
    Dim ActivarFrm As Boolean
    ''' <summary>
    ''' Table bound to the grid; it is built once in CrearDtTemp and refilled in place by
    ''' Rellena_Grid, which clears its rows first.
    ''' </summary>
    Dim dtTempMovConciliados As DataTable
    Dim rowTemp As DataRow

    Private Sub frmMovConciliados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormateaGrid()
        ' CrearDtTemp must run before any refresh, because Rellena_Grid clears and fills this
        ' table without creating it.
        CrearDtTemp()
        VOficina.pubRellenarCboCtaBancos(CboCuentaConsulta, Glb_Usuario, False, "", "")
        ' The first day of the current month, built as text and converted back to a date, so the
        ' default range covers the whole month.
        DpFechaIni.Value = Format(CDate(Date.Now.Year & "/" & Date.Now.Month & "/" & "01"), "yyyy/MM/dd")
        ' DaysInMonth gives the last day of the current month, e.g. 29 for February of a leap
        ' year, so the end date is never past the month's end.
        DpFechaFin.Value = Format(CDate(Date.Now.Year & "/" & Date.Now.Month & "/" & DateTime.DaysInMonth(Date.Now.Year, Date.Now.Month)), "yyyy/MM/dd")
        If CboCuentaConsulta.Items.Count > 0 Then
            CboCuentaConsulta.SelectedIndex = 0
            ' Here the account comes from the combo's SelectedValue, while EstableceSql2 and the
            ' LostFocus handler later take the first four characters of the combo text instead.
            id_Cuenta = CboCuentaConsulta.SelectedValue
        End If
    End Sub
    ''' <summary>
    ''' Column layout of the grid's data table; Rellena_Grid fills these columns by name, so a
    ''' renamed column must change there too.
    ''' </summary>
    Sub CrearDtTemp()
        dtTempMovConciliados = New DataTable("dtTempMovConciliados")
        dtTempMovConciliados.Columns.Add("folio_conc", GetType(String))
        dtTempMovConciliados.Columns.Add("fecha_conc", GetType(DateTime))
        dtTempMovConciliados.Columns.Add("clavebanco", GetType(String))
        dtTempMovConciliados.Columns.Add("fecha", GetType(DateTime))
        dtTempMovConciliados.Columns.Add("referencia", GetType(String))
        dtTempMovConciliados.Columns.Add("cargo", GetType(Double))
        dtTempMovConciliados.Columns.Add("abono", GetType(Double))
        dtTempMovConciliados.Columns.Add("concepto", GetType(String))
        dtTempMovConciliados.Columns.Add("nombre", GetType(String))
        dtTempMovConciliados.Columns.Add("clave", GetType(String))
        dtTempMovConciliados.Columns.Add("sistema", GetType(String))
        dtTempMovConciliados.Columns.Add("movimiento", GetType(String))
        dtTempMovConciliados.Columns.Add("autonumsuc", GetType(String))
        dtTempMovConciliados.Columns.Add("poliza", GetType(String))

    End Sub
    Private Sub FormateaGrid()
        ' If any named grid column is missing, Item throws, the error message is shown and the
        ' remaining formatting lines are skipped.
        On Error GoTo L0
        Grid.Columns.Item("ColFecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns.Item("ColFecha2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns.Item("ColMovimiento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns.Item("ColCargo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns.Item("ColAbono").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns.Item("ColAutoNumSuc").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns.Item("ColClaveBanco").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns.Item("ColFolioCon").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
        Exit Sub
L0:
        MsgBox(Err.Description, vbCritical, "Error ( FormateaGrid )")
    End Sub
    Function EstableceSql2() As String
        Dim Sql2 As String

        ' This assignment is a side effect the caller depends on: Rellena_Grid adds id_Cuenta as a
        ' parameter only after calling this function, so the query always uses the first four
        ' characters of the current combo text, e.g. "0012 ..." gives "0012".
        id_Cuenta = Mid(Trim(CboCuentaConsulta.Text), 1, 4)

        '- Sentencia SQL Movimientos Libros

        Sql2 = ""

        If Sel_Mostrar = 0 Or Sel_Mostrar = 1 Then 'LIBROS
                ' The constant ClaveBanco of '1' tags book rows, and the bank branch uses '2'; the
                ' tag keeps identical rows from the two tables apart under UNION and drives the
                ' totals and row colours.
                Sql2 = Sql2 & " Select '1' As ClaveBanco,  TML.id_cuenta ,TML.movimiento,TML.autonumsuc,TML.fecha,TML.periodo,TML.clave ,TML.sistema ,"
                Sql2 = Sql2 & " TML.referencia, TML.cargo, TML.abono, TML.saldo, TML.concepto, TML.periodo_conc, TML.folio_conc, TML.fecha_conc, TML.poliza, TML.fecha_poliza,"
                Sql2 = Sql2 & " TML.folio_aclaracion, TML.fum, TML.id_usuario, TML.nombre, TML.fecha_banco, TML.fum_conciliacion, TML.usuario_conciliacion, TML.tipo_conciliacion"
                Sql2 = Sql2 & " From Tesmovlibros TML "
                Sql2 = Sql2 & " Where id_cuenta = @IdCuenta  AND id_empresa = @IdEmpresa"
                ' Rows with folio '-' are left out, so only movements carrying a reconciliation
                ' folio are listed.
                Sql2 = Sql2 & " And Folio_conc  <> '-' "

                If Len(Trim(txtFolioConciliacion.Text)) > 0 Then
                    ' The folio is matched with LIKE; Rellena_Grid wraps the text in % on both
                    ' sides, so any folio containing the typed text matches.
                    Sql2 = Sql2 & " And Folio_conc like @Folio "
                End If
                ' The date bounds are written into the SQL as text, running from 00:00:00 of the
                ' start day to 23:59:59 of the end day, so both whole days are included.
                Sql2 = Sql2 & " And Fecha_Conc >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00' "
                Sql2 = Sql2 & " And Fecha_Conc <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59' "
                If Len(TxtMonto.Text) > 0 Then
                    ' An exact amount matches either side of the movement; text that CDbl cannot
                    ' read throws an InvalidCastException here.
                    Sql2 = Sql2 & "and (cargo =" & CDbl(TxtMonto.Text) & " or abono =" & CDbl(TxtMonto.Text) & ")"
                End If
                If Sel_CarAbo = 1 Then 'Cargo
                    Sql2 = Sql2 & " And Cargo <> 0 "
                    If Sel_Valor1 <> 0 Or Sel_Valor2 <> 0 Then
                        ' Example: Sel_Valor1 = 100 and Sel_Valor2 = 500 add " And Cargo >= 100
                        ' And Cargo <= 500".
                        Sql2 = Sql2 & " And Cargo >=  " & Sel_Valor1 & " "
                        Sql2 = Sql2 & " And Cargo <=  " & Sel_Valor2 & " "
                    End If
                ElseIf Sel_CarAbo = 2 Then 'Abono
                    Sql2 = Sql2 & " And Abono <> 0 "
                    If Sel_Valor1 <> 0 Or Sel_Valor2 <> 0 Then
                        Sql2 = Sql2 & " And Abono >=  " & Sel_Valor1 & " "
                        Sql2 = Sql2 & " And Abono <=  " & Sel_Valor2 & " "
                    End If
                Else 'Ambos
                    If Sel_Valor1 <> 0 Or Sel_Valor2 <> 0 Then
                        ' With both sides shown, a row matches when either its cargo or its abono
                        ' falls inside the range.
                        Sql2 = Sql2 & " And ((cargo >=  " & Sel_Valor1 & " AND cargo <=  " & Sel_Valor2 & ") "
                        Sql2 = Sql2 & " Or  (abono >=  " & Sel_Valor1 & " AND abono <=  " & Sel_Valor2 & ")) "
                    End If
                End If

        End If

        If Sel_Mostrar = 0 Then
            ' The bank branch is wrapped in parentheses so that the UNION joins the two selects
            ' and the closing parenthesis at the end balances it.
            Sql2 = Sql2 & " UNION ("
        End If

        If Sel_Mostrar = 0 Or Sel_Mostrar = 2 Then 'BANCOS

            Sql2 = Sql2 & " Select '2' As ClaveBanco, "
            Sql2 = Sql2 & " TMB.id_cuenta,    "
            Sql2 = Sql2 & " TMB.movimiento,   "
            Sql2 = Sql2 & " TMB.autonumsuc,   "
            Sql2 = Sql2 & " TMB.fecha,        "
            Sql2 = Sql2 & " TMB.periodo,      "
            Sql2 = Sql2 & " TMB.clave,        "
            Sql2 = Sql2 & " TMB.sistema,      "
            Sql2 = Sql2 & " TMB.referencia,   "
            Sql2 = Sql2 & " TMB.cargo,        "
            Sql2 = Sql2 & " TMB.abono,        "
            Sql2 = Sql2 & " TMB.saldo,        "
            Sql2 = Sql2 & " TMB.concepto,     "
            Sql2 = Sql2 & " TMB.periodo_conc, "
            Sql2 = Sql2 & " TMB.folio_conc,   "
            Sql2 = Sql2 & " TMB.fecha_conc,   "
            Sql2 = Sql2 & " TMB.poliza,       "
            Sql2 = Sql2 & " TMB.fecha_poliza, "
            Sql2 = Sql2 & " TMB.folio_aclaracion, "
            Sql2 = Sql2 & " TMB.fum,          "
            Sql2 = Sql2 & " TMB.id_usuario,   "
            Sql2 = Sql2 & " TMB.nombre,       "
            ' Bank rows have no fecha_banco column, so an empty literal keeps the two selects at
            ' the same column count and order that UNION requires.
            Sql2 = Sql2 & " '' As Fecha_banco,"
            Sql2 = Sql2 & " TMB.Fum_Conciliacion,     "
            Sql2 = Sql2 & " TMB.usuario_conciliacion, "
            Sql2 = Sql2 & " TMB.tipo_conciliacion     "
            Sql2 = Sql2 & " From TesMovBancos TMB "
            ' A separate parameter name is used for the bank branch, but Rellena_Grid gives it the
            ' same trimmed account value.
            Sql2 = Sql2 & " Where id_cuenta = @IdCuentaB AND id_empresa = @IdEmpresa"
            Sql2 = Sql2 & " And Folio_conc  <> '-' "

            If Len(Trim(txtFolioConciliacion.Text)) > 0 Then
                Sql2 = Sql2 & " And Folio_conc like @Folio "
            End If
            Sql2 = Sql2 & " And fecha_conc >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00' "
            Sql2 = Sql2 & " And fecha_conc <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59' "

            If Sel_CarAbo = 1 Then 'Cargo
                Sql2 = Sql2 & " And Cargo <> 0 "
                If Sel_Valor1 <> 0 Or Sel_Valor2 <> 0 Then
                    Sql2 = Sql2 & " And Cargo >=  " & Sel_Valor1 & " "
                    Sql2 = Sql2 & " And Cargo <=  " & Sel_Valor2 & " "
                End If
            ElseIf Sel_CarAbo = 2 Then 'Abono
                Sql2 = Sql2 & " And Abono <> 0 "
                If Sel_Valor1 <> 0 Or Sel_Valor2 <> 0 Then
                    Sql2 = Sql2 & " And Abono >=  " & Sel_Valor1 & " "
                    Sql2 = Sql2 & " And Abono <=  " & Sel_Valor2 & " "
                End If
            Else 'Ambos
                If Sel_Valor1 <> 0 Or Sel_Valor2 <> 0 Then
                    Sql2 = Sql2 & " And ((cargo >=  " & Sel_Valor1 & " And Cargo <=  " & Sel_Valor2 & ") "
                    Sql2 = Sql2 & " Or  (abono >=  " & Sel_Valor1 & "  And Abono <=  " & Sel_Valor2 & ")) "
                End If
            End If


        End If
        ' This amount filter is appended after whichever branch was built last; when only books
        ' are shown it repeats the book filter, which leaves the result unchanged.
        If Len(TxtMonto.Text) > 0 Then
            Sql2 = Sql2 & "and (cargo =" & CDbl(TxtMonto.Text) & " or abono =" & CDbl(TxtMonto.Text) & ")"
        End If
        If Sel_Mostrar = 0 Then
            Sql2 = Sql2 & ") "
        End If
        ' The ordering applies to the whole result, so each folio's book rows (ClaveBanco 1) come
        ' before its bank rows (ClaveBanco 2).
        Sql2 = Sql2 & " Order By Folio_conc, Clavebanco, Movimiento "

        EstableceSql2 = Sql2
    End Function
    ''' <summary>
    ''' Runs the query from EstableceSql2, refills the grid table and fills eight totals: the count
    ''' and sum of cargos and of abonos, for books and for bank.
    ''' </summary>
    Private Sub Rellena_Grid()
        Dim MyReader As SqlClient.SqlDataReader
        Dim MyCommand As SqlClient.SqlCommand
        Dim Sql As String
        Dim CgtLibros As Long, AbtLibros As Long
        Dim CgmLibros As Decimal, AbmLibros As Decimal
        Dim CgtBancos As Long, AbtBancos As Long
        Dim CgmBancos As Decimal, AbmBancos As Decimal

        ' Both un-reconcile buttons stay disabled while loading and are re-enabled at L0, which
        ' every path through the method reaches.
        Cmd_Desconciliar.Enabled = False
        Cmd_DesconciliaTodos.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        ' Must come before the parameters are added, because EstableceSql2 resets id_Cuenta from
        ' the combo text.
        Sql = EstableceSql2()

        MyCommand = New SqlClient.SqlCommand(Sql, Glb_cnnServer())
        MyCommand.Parameters.AddWithValue("@IdCuenta", id_Cuenta)
        MyCommand.Parameters.AddWithValue("@IdCuentaB", Trim(id_Cuenta))
        ' If Glb_Id_Empresa is Nothing, an empty string is sent instead.
        MyCommand.Parameters.AddWithValue("@IdEmpresa", If(Glb_Id_Empresa, ""))
        ' Sent even when the folio box is empty; the SQL only refers to @Folio when the box has
        ' text.
        MyCommand.Parameters.AddWithValue("@Folio", "%" & Trim(txtFolioConciliacion.Text) & "%")
        MyReader = MyCommand.ExecuteReader()
        dtTempMovConciliados.Rows.Clear()
        ' The selected folio is cleared because the rows it came from are about to be replaced; a
        ' row must be clicked again before un-reconciling.
        txtSelecFolio.Text = ""
        If Not MyReader.HasRows Then
            MsgBox("No se encontraron movimientos bajo la selección especificada.", vbInformation, Me.Text)
            ' The jump still binds the now empty table and writes zero totals, so the grid and
            ' totals from the previous query do not linger.
            GoTo L0
        End If
        Do While MyReader.Read()
            rowTemp = dtTempMovConciliados.NewRow()
            rowTemp("folio_conc") = Trim(MyReader!folio_conc)
            ' Dates are formatted as dd/MM/yyyy text before being stored in the DateTime columns.
            rowTemp("fecha_conc") = Format(CDate(MyReader!fecha_conc), "dd/MM/yyyy")
            rowTemp("clavebanco") = Trim(MyReader!clavebanco)
            rowTemp("fecha") = Format(MyReader!fecha, "dd/MM/yyyy")
            rowTemp("referencia") = Trim(MyReader!referencia)
            rowTemp("cargo") = FormatNumber(MyReader!cargo, 2)
            rowTemp("abono") = FormatNumber(MyReader!abono, 2)
            rowTemp("concepto") = Trim(MyReader!concepto)
            rowTemp("nombre") = Trim(MyReader!nombre)
            rowTemp("clave") = Trim(MyReader!clave)
            rowTemp("sistema") = Trim(MyReader!sistema)
            rowTemp("movimiento") = Trim(MyReader!movimiento)
            rowTemp("autonumsuc") = Trim(MyReader!autonumsuc)
            rowTemp("poliza") = Trim(MyReader!poliza)
            dtTempMovConciliados.Rows.Add(rowTemp)
            ' A row adds to the totals of its side, chosen by clavebanco (1 for books, any other
            ' value for bank); a row with both cargo and abono above zero is counted in both the
            ' cargo and the abono totals.
            If (MyReader!cargo > 0) Then
                If (MyReader!clavebanco = 1) Then
                    CgtLibros = CgtLibros + 1
                    CgmLibros = CgmLibros + MyReader!cargo
                Else
                    CgtBancos = CgtBancos + 1
                    CgmBancos = CgmBancos + MyReader!cargo
                End If
            End If
            If (MyReader!abono > 0) Then
                If (MyReader!clavebanco = 1) Then
                    AbtLibros = AbtLibros + 1
                    AbmLibros = AbmLibros + MyReader!abono
                Else
                    AbtBancos = AbtBancos + 1
                    AbmBancos = AbmBancos + MyReader!abono
                End If
            End If
        Loop
L0:
        MyReader.Close()
        MyReader = Nothing
        ' Binding here raises Grid_RowsAdded, which colours the new rows.
        Grid.DataSource = dtTempMovConciliados
        Txt_NumCargosL.Text = FormatNumber(CgtLibros, 0)
        Txt_CargosL.Text = FormatNumber(CgmLibros, 2)
        Txt_NumAbonosL.Text = FormatNumber(AbtLibros, 0)
        Txt_AbonosL.Text = FormatNumber(AbmLibros, 2)
        Txt_NumCargosB.Text = FormatNumber(CgtBancos, 0)
        Txt_CargosB.Text = FormatNumber(CgmBancos, 2)
        Txt_NumAbonosB.Text = FormatNumber(AbtBancos, 0)
        Txt_AbonosB.Text = FormatNumber(AbmBancos, 2)
        Cmd_Desconciliar.Enabled = True
        Cmd_DesconciliaTodos.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Builds a select list that aliases each tesmovbancos column with a trailing 2, keeping the
    ''' names distinct from the same unsuffixed columns of another table.
    ''' </summary>
    Private Sub ColumnasTesMovBancos()
        Dim Sql As String
        Sql = ""
        Sql = Sql & "" & _
        "       tesmovbancos.id_cuenta          AS id_cuenta2, " & _
        "       tesmovbancos.movimiento         AS movimiento2, " & _
        "       tesmovbancos.autonumsuc         AS autonumsuc2, " & _
        "       tesmovbancos.fecha              AS fecha2, " & _
        "       tesmovbancos.periodo            AS periodo2, " & _
        "       tesmovbancos.clave              AS clave2, " & _
        "       tesmovbancos.sistema            AS sistema2, " & _
        "       tesmovbancos.referencia         AS referencia2, " & _
        "       tesmovbancos.cargo              AS cargo2," & _
        "       tesmovbancos.abono              AS abono2, " & _
        "       tesmovbancos.saldo              AS saldo2, " & _
        "       tesmovbancos.concepto           AS concepto2, " & _
        "       tesmovbancos.periodo_conc       AS periodo_conc2, " & _
        "       tesmovbancos.folio_conc         AS folio_conc2, " & _
        "       tesmovbancos.fecha_conc         AS fecha_conc2, " & _
        "       tesmovbancos.poliza             AS poliza2, " & _
        "       tesmovbancos.fecha_poliza       AS fecha_poliza2, " & _
        "       tesmovbancos.folio_aclaracion   AS folio_aclaracion2, " & _
        "       tesmovbancos.fum                AS fum2, " & _
        "       tesmovbancos.id_usuario         AS id_usuario2, " & _
        "       tesmovbancos.nombre             AS nombre2 "
    End Sub
    ''' <summary>
    ''' Validates the account typed or chosen in the combo: it must be non-empty, exist in CtaBancos
    ''' and be granted to the current user in GruposCtas; each failure shows a message, returns
    ''' focus to the combo and stops.
    ''' </summary>
    Private Sub CboCuentaConsulta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCuentaConsulta.LostFocus
        Dim Sql As String
        Dim MyReader As SqlClient.SqlDataReader
        Dim MyCommand As SqlClient.SqlCommand

        ' Only the first four characters of the trimmed text are taken as the account id.
        id_Cuenta = Mid(Trim(CboCuentaConsulta.Text), 1, 4)


        '- Vaidamos que haya un # de Cuenta de Banco Válido
        If Len(Trim(id_Cuenta)) = 0 Then
            MsgBox("Debe especificar el número de cuenta o seleccionar la cuenta.", vbCritical, Me.Text)
            CboCuentaConsulta.Focus()
            Exit Sub
        End If
        '-- Obtengo los Datos de la Cuenta, para obtener Id_Empresa, Id_Sucursal, etc..
        Sql = ""
        Sql = Sql & " Select * From CtaBancos Where Id_cuenta = @IdCuenta"
        MyCommand = New SqlClient.SqlCommand(Sql, Glb_cnnServer())
        MyCommand.Parameters.AddWithValue("@IdCuenta", Trim(id_Cuenta))
        MyReader = MyCommand.ExecuteReader()

        If Not MyReader.HasRows Then
            MyReader.Close()
            MyReader = Nothing
            MsgBox("La Cuenta especificada " & id_Cuenta & " no existe.", vbCritical, Me.Text)
            CboCuentaConsulta.Focus()
            Exit Sub
        Else
            ' Only the first matching CtaBancos row is read; its company, branch, bank, number and
            ' currency are kept in the form's fields.
            MyReader.Read()
            Id_Empresa = Trim(MyReader!id_empresa)       '--Compañía
            Id_Sucursal = Trim(MyReader!id_sucursal)      '--Sucursal
            Id_Banco = Trim(MyReader!id_banco)         '--Banco
            Cuenta = Trim(MyReader!cuenta)           '--Cuenta Bancos (Numero)
            Moneda = Trim(MyReader!moneda)           '--Moneda
            sCuenta = VOficina.pubCtaBancos(id_Cuenta,
                                   Cuenta,
                                   Id_Banco,
                                   Id_Empresa,
                                   Id_Sucursal,
                                   Moneda)
            ' Replaces what the user typed with the full account text built from those fields.
            CboCuentaConsulta.Text = sCuenta        '-- Cuenta del Banco Completa, para filtrar reportes
        End If
        MyReader.Close()
        MyReader = Nothing


        '-- Vaidamos que la Cuenta especificada tenga peemiso para el usuario
        Sql = ""
        Sql = Sql & " Select Id_Cuenta  "
        Sql = Sql & " From GruposCtas   "
        Sql = Sql & " Where Id_cuenta = @IdCuenta "
        Sql = Sql & " And id_usuario  = @IdUsuario"

        MyCommand = New SqlClient.SqlCommand(Sql, Glb_cnnServer())
        MyCommand.Parameters.AddWithValue("@IdCuenta", Trim(id_Cuenta))
        MyCommand.Parameters.AddWithValue("@IdUsuario", Trim(Glb_Usuario))
        MyReader = MyCommand.ExecuteReader()

        If Not MyReader.HasRows Then
            MyReader.Close()
            MyReader = Nothing
            MsgBox("El Usuario '" & Trim(Glb_Usuario) & "' no tiene acceso a la Cuenta especificada " & Trim(id_Cuenta) & " no existe.", vbCritical, Me.Text)
            CboCuentaConsulta.Focus()
            Exit Sub
        Else
            MyReader.Close()
            MyReader = Nothing
        End If

        ' Called only after both checks pass, with the FECHA_CONC key, the account and yesterday's
        ' date as yyyy/MM/dd.
        VOficina.PubParametroAuto("FECHA_CONC", Format(id_Cuenta, "{0:0000}"), "", "", "TESORERIA", "Fecha Actual de Conciliación", Format(DateAdd(DateInterval.Day, -1, Date.Today), "yyyy/MM/dd"))
    End Sub

    ''' <summary>
    ''' Un-reconciles the folio stored in txtSelecFolio by the last grid click, after a yes/no
    ''' confirmation.
    ''' </summary>
    Private Sub Cmd_Desconciliar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Desconciliar.Click

        If Len(Trim(txtSelecFolio.Text)) = 0 Then
            MsgBox("Debe seleccionar un movimiento a desconciliar, haciendo clic en el renglón deseado.", vbCritical, Me.Text)
            Exit Sub
        End If

        If MsgBox("Desea desconciliar éste movimiento con Folio de Conciliacion  '" & Trim(txtSelecFolio.Text) & "' ?", vbYesNo, "Desconciliar") = vbYes Then
            ' Only when the stored procedure call returns True is the grid reloaded; on False
            ' nothing is refreshed and no message is shown here.
            If Conexiones.TES_SP_DesConciliacionBancaria(txtSelecFolio.Text, id_Cuenta) Then
                Me.Cursor = Cursors.Default
                MsgBox("Movimiento Desconciliado", vbInformation, Me.Text)
                ' The reload also clears txtSelecFolio, so the same folio cannot be sent twice
                ' without clicking a row again.
                Rellena_Grid()
            End If

        End If

    End Sub

    Private Sub Cmd_DesconciliaTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_DesconciliaTodos.Click
    End Sub

    Private Sub CmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRefrescar.Click
        ' Reruns the query with the current filters; this is the path that first fills the grid
        ' after loading.
        Rellena_Grid()
    End Sub

    Private Sub CmdReporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReporte.Click
    End Sub

    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

    Private Sub frmMovConciliados_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Errors are ignored so that a height that cannot be set, such as while the form is
        ' minimised, does not stop the resize.
        On Error Resume Next
        ' Example: a form 600 high with a filter frame 150 high gives the tab 410 and the grid
        ' 370.
        SsTab.Height = Me.Height - FrameConsultas.Height - 40
        Grid.Height = SsTab.Height - 40
    End Sub


    Private Sub CboCuentaConsulta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboCuentaConsulta.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Stores the clicked row's folio for Cmd_Desconciliar; a header click (row index -1) clears
    ''' it.
    ''' </summary>
    Private Sub Grid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellClick
        If e.RowIndex >= 0 Then
            txtSelecFolio.Text = Grid.Rows(e.RowIndex).Cells("ColFolioCon").Value
        Else
            txtSelecFolio.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Colours rows as they are added to the grid: book rows (ClaveBanco 1) get Bisque and bank
    ''' rows LemonChiffon, while the folio and date cells stay white, cargo cells LightCoral and
    ''' abono cells LightGreen.
    ''' </summary>
    Private Sub Grid_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles Grid.RowsAdded

        ' Covers only the added block, e.g. RowIndex 5 with RowCount 3 colours rows 5, 6 and 7.
        For r As Integer = e.RowIndex To e.RowIndex + e.RowCount - 1
            If Grid.Rows(r).Cells("ColClaveBanco").Value = 1 Then
                Grid.Rows(r).DefaultCellStyle.BackColor = Color.Bisque
            Else
                Grid.Rows(r).DefaultCellStyle.BackColor = Color.LemonChiffon
            End If
            Grid.Rows(r).Cells("ColFolioCon").Style.BackColor = Color.White
            Grid.Rows(r).Cells("ColFecha").Style.BackColor = Color.White
            Grid.Rows(r).Cells("ColCargo").Style.BackColor = Color.LightCoral
            Grid.Rows(r).Cells("ColAbono").Style.BackColor = Color.LightGreen
        Next

    End Sub

    ''' <summary>
    ''' Copies the grid into a DataSet using the header texts as column names, writes it cell by
    ''' cell into a new Excel workbook, saves it to the chosen path and opens it for the user.
    ''' </summary>
    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        Dim dataset1 As DataSet
        Dim row As DataRow
        Dim xlexcel As Microsoft.Office.Interop.Excel.Application
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim tabla As DataTable
        Dim datacolumn As DataColumn
        Dim datarw As DataRow

        If Grid.RowCount = 0 Then
            Exit Sub
        End If

        SaveFileDialog1.Filter = "Excel Worksheets|*.xls"
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            Try
                Me.Cursor = Cursors.WaitCursor
                If Me.Grid.Columns.Count = 0 Or Me.Grid.Rows.Count = 0 Then
                    Exit Sub
                End If
                'Import the DataGridView columns into the DataSet
                dataset1 = New DataSet
                dataset1.Tables.Add()

                For i = 0 To Grid.ColumnCount - 1
                    ' Header texts become DataTable column names, so two grid columns with the
                    ' same header text make Add throw and the catch block reports it.
                    dataset1.Tables(0).Columns.Add(Me.Grid.Columns(i).HeaderText)
                Next
                'Import the DataGridView rows into the DataSet
                For i = 0 To Grid.RowCount - 1
                    row = dataset1.Tables(0).NewRow
                    For j = 0 To Grid.Columns.Count - 1
                        ' Values are copied by column position, so the DataSet keeps the grid's
                        ' column order, hidden columns included.
                        row.Item(j) = Grid.Rows(i).Cells(j).Value
                    Next
                    dataset1.Tables(0).Rows.Add(row)
                Next

                xlexcel = New Microsoft.Office.Interop.Excel.Application()
                xlWorkBook = xlexcel.Workbooks.Add()
                xlWorkSheet = xlWorkBook.ActiveSheet

                tabla = dataset1.Tables(0)

                'Export the Columns to excel file
                Dim nColumn As Integer = 0
                Dim nRow As Integer = 0

                'write data
                For Each datacolumn In tabla.Columns
                    nColumn = nColumn + 1
                    ' Excel cells are 1-based; the header row is row 1.
                    xlexcel.Cells(1, nColumn) = datacolumn.ColumnName
                Next

                For Each datarw In tabla.Rows
                    nRow = nRow + 1
                    nColumn = 0
                    For Each datacolumn In tabla.Columns
                        nColumn = nColumn + 1
                        ' Data starts one row below the headers, e.g. the third data row goes to
                        ' Excel row 4.
                        xlexcel.Cells(nRow + 1, nColumn) = datarw(datacolumn.ColumnName)
                    Next

                Next

                xlWorkSheet.PageSetup.Orientation = Microsoft.Office.Interop.Excel.XlPageOrientation.xlLandscape
                xlWorkSheet.PageSetup.PaperSize = Microsoft.Office.Interop.Excel.XlPaperSize.xlPaperLegal

                xlWorkSheet.Rows(1).Font.Bold = 1
                xlWorkSheet.Columns.AutoFit()
                Dim SaveFile As String = SaveFileDialog1.FileName
                Try
                    ' Opening the file for writing creates it if missing; any error here is
                    ' ignored, and a locked file then fails at Delete and is reported by the outer
                    ' catch.
                    System.IO.File.OpenWrite(SaveFile).Close()
                Catch ex As Exception
                End Try
                If System.IO.File.Exists(SaveFile) Then
                    ' The file is removed first so SaveAs writes to a path that no longer exists
                    ' rather than meeting an existing file.
                    System.IO.File.Delete(SaveFile)
                End If


                Me.Cursor = Cursors.Default

                xlWorkBook.SaveAs(SaveFile)
                MessageBox.Show("El documento fue exportado correctamente.", "Mensaje", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                ' The saved workbook is opened again in the same Excel instance, and the instance
                ' is only made visible after that.
                xlexcel.Workbooks.Open(SaveFile)
                xlexcel.Visible = True
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show(ex.Message, "SISTEMA INTEGRADO DE ADMINISTRACION DE PERSONAL", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            MessageBox.Show("No se Exporto ninguna informacion a Excel ", "Mensaje", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If

    End Sub

    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick
        ' Acts only on clicks in the ColPoliza column of a data row.
        If e.RowIndex >= 0 AndAlso Grid.Columns.Item(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Then
            Dim sPoliza As String
            ' Calling ToString on the cell value throws if the cell holds Nothing.
            sPoliza = Trim(Grid.Rows(e.RowIndex).Cells("ColPoliza").Value.ToString)
            If Trim(sPoliza) <> "" Then
                My.Forms.frmVerCtbPoliza.CmbEmpresa.Text = Glb_Id_Empresa
                My.Forms.frmVerCtbPoliza.TxtPoliza.Text = sPoliza
                My.Forms.frmVerCtbPoliza.TxtAccion.Text = "CONSULTA"
                ' The poliza form is filled in through its default instance and shown modally in
                ' CONSULTA mode with the current company.
                My.Forms.frmVerCtbPoliza.ShowDialog()
                My.Forms.frmVerCtbPoliza.Close()
                ' Setting the default instance to Nothing disposes it, so the next click builds a
                ' fresh form instead of reusing old control values.
                My.Forms.frmVerCtbPoliza = Nothing
            End If
        End If
    End Sub
End Class
