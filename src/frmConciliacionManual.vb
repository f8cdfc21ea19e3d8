' Lets a user pair treasury book movements (Libros) with bank statement movements (Bancos) for one
' bank account and send each balanced set to the reconciliation routine. Picking an account in
' CboCuentaConsulta loads its reconciliation date, and the refresh button fills GridLibros and
' GridBancos through RellenaGrid, optionally limited by the amount range boxes. Each selected row,
' whether chosen by double click or by one of the two automatic matching routines, is marked "SI"
' in its grid and copied into dtLibrosTemp or dtBancosTemp, and MostrarTotales recomputes the
' on-screen totals from those two tables after every change. Cmd_Conciliar checks that both nets
' agree, passes both tables to TES_SP_ConciliacionBancaria and reloads the grids, while users
' holding a permission can also delete zero-amount book movements. CrearDtTemp must run at load
' before any selection, since the selection handlers and MostrarTotales all use the two tables.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Public Class frmConciliacionManual
    ''' <summary>
    ''' Value of the CONCILIACION_FORZADA parameter for the current account, read at load and again
    ''' on each reconcile; when it is "SI", Cmd_Conciliar skips the check that both sides have
    ''' selected movements, though a net difference still stops it.
    ''' </summary>
    Dim Forzada As String
    ''' <summary>
    ''' Cargo, Abono and Movimiento hold the amounts and key of the row most recently double-clicked
    ''' in either grid; both CellDoubleClick handlers overwrite them before copying them into a
    ''' selection row.
    ''' </summary>
    Dim Cargo As Decimal
    Dim Abono As Decimal
    Dim Movimiento As String
    ''' <summary>
    ''' Account number taken from the first four characters of the combo text through Val, so an
    ''' item starting "0012" gives 12; it is reformatted with "0000" whenever per-account parameters
    ''' are read.
    ''' </summary>
    Dim Id_Cuenta As Integer
    ''' <summary>
    ''' Upper-cased CONCILIAR_ENTREGADO parameter, read on each refresh; EstableceSql adds the
    ''' cheque filter when it is "SI".
    ''' </summary>
    Dim pCONC_ENTREGADO As String
    ''' <summary>
    ''' One row per selected movement on each side, both with the same seven columns; the totals
    ''' boxes are computed from these tables and they are what Cmd_Conciliar submits, so the grid
    ''' "SI" marks and these rows have to be kept in step.
    ''' </summary>
    Dim dtBancosTemp As DataTable = Nothing
    Dim dtLibrosTemp As DataTable = Nothing
    ''' <summary>
    ''' FechaPolizaABancos and PolizaABancos carry a book row's policy date and number onto bank
    ''' selection rows, and FechaBancoALibros carries a bank row's date onto book selection rows, so
    ''' each side of a pair records the other side's data.
    ''' </summary>
    Dim FechaPolizaABancos As Date
    Dim PolizaABancos As String
    Dim FechaBancoALibros As Date
    ''' <summary>
    ''' Scratch row reused by every routine that builds a selection row; it is reassigned with
    ''' NewRow before each use, so no row is added twice.
    ''' </summary>
    Dim RowTemDetalle As DataRow
    ''' <summary>
    ''' Permission key checked at load and again before deleting; PuedeEliminarLibros caches the
    ''' result and drives the delete button, the [Borrar] column and the grid height.
    ''' </summary>
    Const PermisoEliminarLibros As String = "TESO_ELIMINAR_MOVTOS_LIBROS"
    Dim PuedeEliminarLibros As Boolean = False
    ''' <summary>
    ''' Sets the alignment of each named column and the grid fonts; a column name missing from the
    ''' grid raises an error, the handler shows it and the remaining columns stay unformatted, so
    ''' renamed designer columns must be renamed here too.
    ''' </summary>
    Private Sub FormateaGrid()

        On Error GoTo L0
        'Libros
        GridLibros.Columns("ColElimLibros").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridLibros.Columns("ColConciliarLibros").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridLibros.Columns("ColReferenciaLibros").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridLibros.Columns("ColFechaLibros").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridLibros.Columns("ColFechaLibrosBancos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridLibros.Columns("ColMovimientoLibros").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridLibros.Columns("ColCargoLibros").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridLibros.Columns("ColAbonoLibros").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridLibros.Columns("ColAutonumSucLibros").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridLibros.Columns("ColClaveLibros").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridLibros.Columns("ColPolizaLibros").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridLibros.Columns("ColFechaPolizaLibros").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridLibros.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

        'Bancos
        GridBancos.Columns("ColConciliarBancos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridBancos.Columns("ColReferenciaBancos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridBancos.Columns("ColFechaBancos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridBancos.Columns("ColFechaBancosBancos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridBancos.Columns("ColMovimientoBancos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridBancos.Columns("ColCargoBancos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridBancos.Columns("ColAbonoBancos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridBancos.Columns("ColAutoNumSucBancos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridBancos.Columns("ColClaveBancos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridBancos.Columns("ColPolizaBancos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridBancos.Columns("ColFechaPolizaBancos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridBancos.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
        ' Exit Sub keeps a successful run from falling into the error handler below.
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( FormateaGrid )")
    End Sub
    ''' <summary>
    ''' Builds both selection tables with identical schemas; the column names must match those used
    ''' by the NewRow assignments, the Select filters and the Compute expressions elsewhere, and
    ''' calling it again replaces the tables and drops any current selection.
    ''' </summary>
    Sub CrearDtTemp()
        dtLibrosTemp = New DataTable("dtLibrosTemp")
        dtBancosTemp = New DataTable("dtBancosTemp")

        dtLibrosTemp.Columns.Add("Id_Cuenta", GetType(Integer))
        dtLibrosTemp.Columns.Add("Movimiento", GetType(String))
        ' Amounts are stored as Double; the Decimal values assigned by the handlers are converted
        ' on assignment, and sum(Cargos) in MostrarTotales works on these Doubles.
        dtLibrosTemp.Columns.Add("Cargos", GetType(Double))
        dtLibrosTemp.Columns.Add("Abonos", GetType(Double))
        dtLibrosTemp.Columns.Add("Poliza", GetType(String))
        dtLibrosTemp.Columns.Add("FechaPoliza", GetType(Date))
        dtLibrosTemp.Columns.Add("FechaBanco", GetType(Date))

        dtBancosTemp.Columns.Add("Id_Cuenta", GetType(Integer))
        dtBancosTemp.Columns.Add("Movimiento", GetType(String))
        dtBancosTemp.Columns.Add("Cargos", GetType(Double))
        dtBancosTemp.Columns.Add("Abonos", GetType(Double))
        dtBancosTemp.Columns.Add("Poliza", GetType(String))
        dtBancosTemp.Columns.Add("FechaPoliza", GetType(Date))
        dtBancosTemp.Columns.Add("FechaBanco", GetType(Date))

    End Sub

    ''' <summary>
    ''' Builds a SELECT over TesMovLibros (left-joined to Cli_Edocta for the client id) or
    ''' TesMovBancos for the current company and account, concatenating the filter values into the
    ''' text. A non-numeric range box is treated as 0, and the range filter is added only when at
    ''' least one bound is nonzero; with a minimum of 100 and a maximum of 500, a row passes if its
    ''' Cargo or its Abono lies between 100 and 500 inclusive.
    ''' </summary>
    Private Function EstableceSql(ByVal Tabla As String) As String

        Dim Sql As String
        Dim ValorMin As Decimal
        Dim ValorMax As Decimal

        ValorMin = 0
        ValorMax = 0
        If IsNumeric(TxtValorMinimo.Text) Then
            ValorMin = TxtValorMinimo.Text
        Else
            ValorMin = 0
        End If

        If IsNumeric(TxtValorMaximo.Text) Then
            ValorMax = TxtValorMaximo.Text
        Else
            ValorMax = 0
        End If

        Sql = " Select T.fecha,coalesce(T.referencia,'')referencia,T.Cargo,T.Abono,T.Concepto,T.Nombre,T.Clave,T.Sistema,T.movimiento,T.autonumsuc,T.Poliza,T.Fecha_Poliza,"

        If Tabla = "TESMOVLIBROS" Then
            Sql &= " , Coalesce(C.Id_Cliente,'') Id_Cliente "
            Sql &= " From TesMovLibros  T "
            ' The left join keeps book rows that have no matching statement document, and Coalesce
            ' returns '' for their Id_Cliente; Folio_Aclaracion is also coalesced so a null folio
            ' compares as ''.
            Sql &= " Left Join  Cli_Edocta C on Coalesce(T.Folio_Aclaracion,'') = C.Cve_Documento "
        Else
            Sql &= " From TesMovBancos T "
        End If


        Sql &= " Where  T.id_empresa = '" & Trim(glb_Id_Empresa) & "'"
        Sql &= " and T.id_cuenta = '" & Trim(CStr(Id_Cuenta)) & "'"
        ' Only rows whose Folio_conc equals '-' are listed.
        Sql &= " And T.Folio_conc = '-' "

        'Validar los Saldos con Deposito en Tránsito (entregado) y neto cero.
        If pCONC_ENTREGADO = "SI" And Trim(UCase(Tabla)) = "TESMOVLIBROS" Then
            Sql &= " And (T.clave in ('CHEQUE', 'CHMANUAL') "
            Sql &= " And T.folio_aclaracion = 'ENTREGADO' "
            Sql &= " Or  T.clave not in ('CHEQUE', 'CHMANUAL'))"
        End If

        ' A row is kept when either its Cargo or its Abono falls in the range, so a charge and a
        ' deposit of the same size both match.
        If ValorMin <> 0 Or ValorMax <> 0 Then
            Sql &= " And ((T.Cargo >=  " & ValorMin & " And T.Cargo <=  " & ValorMax & ") "
            Sql &= " Or (T.Abono >=  " & ValorMin & " And T.Abono <=  " & ValorMax & ")) "
        End If

        ' Newest dates first, then by movement within the same date.
        Sql &= " Order By T.Fecha Desc, T.Movimiento Asc "
        EstableceSql = Sql

    End Function


    ''' <summary>
    ''' Reloads one grid from TES_SPR_Listar_LibrosBancos, passing the account, the range bounds
    ''' (non-numeric text becomes 0) and "B" for TESMOVBANCOS or "L" otherwise. Each reader row
    ''' becomes a grid row whose values are given by position, so the Rows.Add argument order must
    ''' match the grid's column order; amounts are stored as text with two decimals and are turned
    ''' back into numbers later. Book rows start with an unchecked [Borrar] value and an empty
    ''' status, bank rows with an empty status.
    ''' </summary>
    Private Sub RellenaGrid(ByVal Tabla As String, ByVal Grid As DataGridView)

        On Error GoTo L2

        Dim DtsGrid As SqlDataReader
        Dim ValorMin As Decimal
        Dim ValorMax As Decimal

        Cursor = Cursors.Default
        ValorMin = 0
        ValorMax = 0
        If IsNumeric(TxtValorMinimo.Text) Then
            ValorMin = TxtValorMinimo.Text
        Else
            ValorMin = 0
        End If
        If IsNumeric(TxtValorMaximo.Text) Then
            ValorMax = TxtValorMaximo.Text
        Else
            ValorMax = 0
        End If

        ' Rows are cleared before the query so a reload never duplicates rows.
        Grid.Rows.Clear()

        DtsGrid = TES_SPR_Listar_LibrosBancos(Trim(Id_Cuenta), ValorMin, ValorMax, IIf(UCase(Tabla) = "TESMOVBANCOS", "B", "L"))

        ' With no rows the reader is closed here and the grid stays empty.
        If DtsGrid.HasRows = False Then
            DtsGrid.Close()
            DtsGrid = Nothing
            Cursor = Cursors.Default
            Exit Sub
        End If
        Dim FechaMov As String
        While DtsGrid.Read
            ' Book rows also take client, RFC and payment form fields from the reader and repeat
            ' the movement date in FechaMov; bank rows leave FechaMov empty.
            If Trim(Tabla) = "TESMOVLIBROS" Then
                FechaMov = Format(DtsGrid!Fecha, "yyyy/MM/dd")
                Grid.Rows.Add(False, "", Format(DtsGrid!fecha, "yyyy/MM/dd"), Trim(DtsGrid!referencia), Trim(FechaMov), FormatNumber(DtsGrid!Cargo, 2), FormatNumber(DtsGrid!Abono, 2), Trim(DtsGrid!Concepto), Trim(DtsGrid!Nombre),
                Trim(DtsGrid!Clave), Trim(DtsGrid!Sistema), Trim(DtsGrid!movimiento), Trim(DtsGrid!autonumsuc), Trim(DtsGrid!Poliza),
                Format(DtsGrid!Fecha_Poliza, "yyyy/MM/dd"), Trim(DtsGrid!Id_Cliente), Trim(DtsGrid!Cliente), Trim(DtsGrid!RFC), Trim(DtsGrid!c_Forma_Pago), Trim(DtsGrid!Forma_Pago))
            Else
                FechaMov = ""
                Grid.Rows.Add("", Format(DtsGrid!fecha, "yyyy/MM/dd"), Trim(DtsGrid!referencia), Trim(FechaMov), FormatNumber(DtsGrid!Cargo, 2), FormatNumber(DtsGrid!Abono, 2), Trim(DtsGrid!Concepto), Trim(DtsGrid!Nombre),
                Trim(DtsGrid!Clave), Trim(DtsGrid!Sistema), Trim(DtsGrid!movimiento), Trim(DtsGrid!autonumsuc), Trim(DtsGrid!Poliza),
                Format(DtsGrid!Fecha_Poliza, "yyyy/MM/dd"))
            End If
            ' Maximum is raised before Value so Value never exceeds it: with Value 3, Maximum
            ' becomes 4 and then Value 4. CmdRefrescar resets the bar to 0 before both loads.
            Barra.Maximum = Barra.Value + 1
            Barra.Value = Barra.Value + 1
        End While
        DtsGrid.Close()
        DtsGrid = Nothing
        Cursor = Cursors.Default
        Cursor = Cursors.Default
        Exit Sub
L2:
        ' DtsGrid is Nothing when the listing call itself failed, so it is closed only when a
        ' reader was obtained.
        If DtsGrid IsNot Nothing Then DtsGrid.Close()
        Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( RellenaGrid )")

    End Sub
    ''' <summary>
    ''' Has an empty body; every total shown is computed by MostrarTotales, which the callers run
    ''' right after it.
    ''' </summary>
    Private Sub CalcularTotales()

    End Sub
    ''' <summary>
    ''' Recomputes every totals box from dtLibrosTemp and dtBancosTemp, not from the grids. An empty
    ''' table is handled separately because DataTable.Compute returns DBNull for a sum over no rows,
    ''' which FormatNumber cannot format. Counts are shown with two decimals, so three selected rows
    ''' show "3.00".
    ''' </summary>
    Private Sub MostrarTotales()

        Dim TotalLibros As Double
        Dim TotalBancos As Double

        TotalLibros = 0
        TotalBancos = 0
        If dtLibrosTemp.Rows.Count <= 0 Then
            Txt_NumCargosLibros.Text = FormatNumber(0, 2)
            Txt_NumAbonosLibros.Text = FormatNumber(0, 2)
            Txt_CargosLibros.Text = FormatNumber(0, 2)
            Txt_AbonosLibros.Text = FormatNumber(0, 2)
        Else
            ' On the book side the first count covers every selected row, while the bank side
            ' counts only rows with nonzero Cargos.
            Txt_NumCargosLibros.Text = FormatNumber(dtLibrosTemp.Compute("count(Movimiento)", ""), 2)
            Txt_NumAbonosLibros.Text = FormatNumber(dtLibrosTemp.Compute("count(Movimiento)", "Abonos <> 0"), 2)
            Txt_CargosLibros.Text = FormatNumber(dtLibrosTemp.Compute("sum(Cargos)", ""), 2)
            Txt_AbonosLibros.Text = FormatNumber(dtLibrosTemp.Compute("sum(Abonos)", ""), 2)
        End If
        If dtBancosTemp.Rows.Count <= 0 Then
            Txt_NumCargosBancos.Text = FormatNumber(0, 2)
            Txt_NumAbonosBancos.Text = FormatNumber(0, 2)
            Txt_CargosBancos.Text = FormatNumber(0, 2)
            Txt_AbonosBancos.Text = FormatNumber(0, 2)
        Else
            Txt_NumCargosBancos.Text = FormatNumber(dtBancosTemp.Compute("count(Movimiento)", "Cargos <> 0"), 2)
            Txt_NumAbonosBancos.Text = FormatNumber(dtBancosTemp.Compute("count(Movimiento)", "Abonos <> 0"), 2)
            Txt_CargosBancos.Text = FormatNumber(dtBancosTemp.Compute("sum(Cargos)", ""), 2)
            Txt_AbonosBancos.Text = FormatNumber(dtBancosTemp.Compute("sum(Abonos)", ""), 2)
        End If

        ' Each side's net is the absolute value of cargos minus abonos, computed from the
        ' formatted box texts through implicit conversion. Example: book cargos 1,500.00 and
        ' abonos 200.00 give 1,300.00, bank cargos 1,300.00 give 1,300.00, and Txt_Diferencia
        ' shows 0.00. Because the nets are absolute, a book cargo of 1,300 against a bank abono of
        ' 1,300 also shows 0.00 here, whereas the signed check in Cmd_Conciliar yields 2,600 for
        ' that pair.
        TotalLibros = FormatNumber(Math.Abs((Txt_CargosLibros.Text - Txt_AbonosLibros.Text)), 2)
        TotalBancos = FormatNumber(Math.Abs((Txt_CargosBancos.Text - Txt_AbonosBancos.Text)), 2)
        Txt_TotalLibros.Text = FormatNumber(Math.Abs(Txt_CargosLibros.Text - Txt_AbonosLibros.Text), 2)
        Txt_TotalBancos.Text = FormatNumber(Math.Abs(Txt_CargosBancos.Text - Txt_AbonosBancos.Text), 2)
        Txt_Diferencia.Text = FormatNumber(Math.Abs(TotalLibros - TotalBancos), 2)
    End Sub

    ''' <summary>
    ''' Clears both grids and both selection tables, then zeros the totals; the account combo,
    ''' locked by a refresh, is enabled again so another account can be chosen.
    ''' </summary>
    Private Sub Limpiar()

        GridLibros.Rows.Clear()
        GridBancos.Rows.Clear()
        dtBancosTemp.Rows.Clear()
        dtLibrosTemp.Rows.Clear()
        MostrarTotales()
        CboCuentaConsulta.Enabled = True
        CboCuentaConsulta.Focus()
    End Sub

    ''' <summary>
    ''' Removes the first list item whose first ten characters equal Movimiento and returns True; it
    ''' stops after one removal and returns False when nothing matches.
    ''' </summary>
    Private Function QuitaMovimiento(ByRef Lista As ListBox, ByVal Movimiento As String) As Boolean

        On Error GoTo L0

        Dim I As Integer

        QuitaMovimiento = False
        With Lista
            For I = 0 To .Items.Count - 1
                If Mid(.Items(I), 1, 10) = Movimiento Then
                    .Items.RemoveAt(I)
                    QuitaMovimiento = True
                    Exit For
                End If
            Next
        End With
        Exit Function
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error (Quita Movimiento)")
    End Function

    ''' <summary>
    ''' Submits the current selection after validating it. The outer test proceeds when any of the
    ''' listed totals boxes holds text, the difference is signed (book net minus bank net), and the
    ''' forced-mode parameter is re-read for the current account before the checks.
    ''' </summary>
    Private Sub Cmd_Conciliar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Conciliar.Click

        Dim nDiferencia As Decimal

        If Len(Trim(Txt_NumCargosLibros.Text)) > 0 Or Len(Trim(Txt_AbonosLibros.Text)) > 0 Or
        Len(Trim(Txt_CargosLibros.Text)) > 0 Or Len(Trim(Txt_AbonosLibros.Text)) > 0 Or
        Len(Trim(Txt_CargosBancos.Text)) > 0 Or Len(Trim(Txt_AbonosBancos.Text)) <> 0 Or
        Len(Trim(Txt_CargosBancos.Text)) > 0 Or Len(Trim(Txt_AbonosBancos.Text)) <> 0 Then

            ' Example: book cargos 1,300.00 and abonos 0 against bank cargos 1,300.00 and abonos 0
            ' give (1,300 − 0) − (1,300 − 0) = 0, so the set passes; a book cargo against an equal
            ' bank abono gives 2,600 and is refused.
            nDiferencia = (Txt_CargosLibros.Text - Txt_AbonosLibros.Text) - (Txt_CargosBancos.Text - Txt_AbonosBancos.Text)
            Forzada = PubParametro("CONCILIACION_FORZADA", Nothing, Format(Id_Cuenta, "0000"), "", "", "")

            ' Outside forced mode both sides need at least one selected movement and the signed
            ' difference must be zero; the count boxes are compared with 0 after implicit
            ' conversion of texts such as "0.00".
            If Forzada <> "SI" Then
                If Txt_NumCargosLibros.Text = 0 And Txt_NumAbonosLibros.Text = 0 Then
                    MsgBox("No se puede conciliar, no existe ningún movimiento en Tesorería seleccionado.", MsgBoxStyle.Exclamation, Me.Text)
                    Exit Sub
                ElseIf Txt_NumCargosBancos.Text = 0 And Txt_NumAbonosBancos.Text = 0 Then
                    MsgBox("No se puede conciliar, no existe ningún movimiento en Bancos seleccionado.", MsgBoxStyle.Exclamation, Me.Text)
                    Exit Sub
                Else
                    If nDiferencia <> 0 Then
                        MsgBox("No se puede conciliar ésta partida, el neto entre cargos y abonos de Tesorería no coincide contra el neto en Bancos.", MsgBoxStyle.Critical, Me.Text)
                        Exit Sub
                    End If
                End If
            Else
                ' In forced mode the selected-movement checks are skipped, but a nonzero
                ' difference still ends the handler; the Yes/No answer to this prompt is not read.
                If nDiferencia <> 0 Then
                    MsgBox("Advertencia!!,  el neto entre cargos y abonos de Tesorería no coincide contra el neto en Bancos. no es posible continuar ", MsgBoxStyle.YesNo, "Conciliación con Descuadre")
                    Exit Sub
                End If

            End If
            Cursor = Cursors.Default

            ' From here on errors go to L1, which resets the cursor and shows the error text.
            On Error GoTo L1
            ' When the routine returns False the selection tables and grid marks are kept, so the
            ' user can retry; on success both tables are emptied, both grids are reloaded from the
            ' database and the totals return to zero.
            If Not TES_SP_ConciliacionBancaria(dtLibrosTemp, dtBancosTemp, Id_Cuenta) Then Exit Sub
            dtLibrosTemp.Rows.Clear()
            dtBancosTemp.Rows.Clear()
            RellenaGrid("TESMOVLIBROS", GridLibros)
            RellenaGrid("TESMOVBANCOS", GridBancos)
            MostrarTotales()

            Cursor = Cursors.Default
        End If
        Exit Sub
L1:
        Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al conciliar ( Roll Back Efectuado )")
    End Sub

    Private Sub Cmd_Limpiar_Click(sender As Object, e As EventArgs) Handles Cmd_Limpiar.Click

        Limpiar()

    End Sub

    ''' <summary>
    ''' Load order matters: the grids are formatted, the combo is filled with the user's accounts
    ''' and, when there is at least one, the first is selected and its LostFocus logic run to read
    ''' the reconciliation date; then the account, parameters, selection tables, delete permission
    ''' and layout are set. CrearDtTemp must come before any handler that touches dtLibrosTemp or
    ''' dtBancosTemp.
    ''' </summary>
    Private Sub frmConciliacionManual_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        FormateaGrid()

        VOficina.pubRellenarCboCtaBancos(CboCuentaConsulta, glb_Usuario, False, "", "")

        If CboCuentaConsulta.Items.Count >= 1 Then
            CboCuentaConsulta.SelectedIndex = 0
            CboCuentaConsulta_LostFocus(sender, e)
        End If
        ' Recomputed from the combo text; with an empty combo Val returns 0.
        Id_Cuenta = Val(Mid(Trim(CboCuentaConsulta.Text), 1, 4))
        ' This runs after the LostFocus call, so on load the picker shows yesterday's date
        ' whatever FECHA_CONC held; leaving the combo later sets it from the parameter again.
        DpFechaFin.Value = Format(DateAdd(DateInterval.Day, -1, Date.Today), "yyyy/MM/dd")
        Forzada = PubParametro("CONCILIACION_FORZADA", Nothing, Format(Id_Cuenta, "0000"), "", "", "")
        CrearDtTemp()
        AplicaPermisoEliminar()
        AcomodaControles()

    End Sub

    ''' <summary>
    ''' Reads the delete permission and applies it to the button and the [Borrar] column. On Error
    ''' Resume Next lets the remaining lines run if one fails; a failed permission check leaves
    ''' PuedeEliminarLibros at its previous value.
    ''' </summary>
    Private Sub AplicaPermisoEliminar()

        On Error Resume Next

        PuedeEliminarLibros = ChecaPermisoDeUsuario(glb_Usuario, PermisoEliminarLibros)
        Cmd_EliminarLibros.Visible = PuedeEliminarLibros
        Cmd_EliminarLibros.Enabled = PuedeEliminarLibros
        ' The current cell is cleared before the column visibility changes so it is not left in a
        ' column being hidden.
        GridLibros.CurrentCell = Nothing
        GridLibros.Columns("ColElimLibros").Visible = PuedeEliminarLibros

    End Sub

    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSalir.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Reloads both grids for the account in the combo. MostrarTotales runs first so the boxes
    ''' reflect the current selection, and if any of the checked boxes is nonzero the user is asked
    ''' before that selection is discarded. The account and CONCILIAR_ENTREGADO are then read, both
    ''' grids and selection tables cleared and the bar reset before the two loads; the bar is filled
    ''' once both finish.
    ''' </summary>
    Private Sub CmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRefrescar.Click

        MostrarTotales()
        If Not Txt_NumCargosLibros.Text = 0 Or Not Txt_NumAbonosLibros.Text = 0 Or Not Txt_NumCargosLibros.Text = 0 Or Not Txt_NumAbonosLibros.Text = 0 Or Not Txt_CargosBancos.Text = 0 Or Not Txt_NumAbonosBancos.Text = 0 Or Not Txt_NumCargosBancos.Text = 0 Or Not Txt_NumAbonosBancos.Text = 0 Then
            If MsgBox("Tiene movimientos para conciliar seleccionados, si refresca la información perderá ésta selección. Desea Continuar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Cuidado, existen movimientos seleccionados.") = MsgBoxResult.No Then Exit Sub
        End If
        Id_Cuenta = Val(Mid(Trim(CboCuentaConsulta.Text), 1, 4))

        GridLibros.Rows.Clear()
        GridBancos.Rows.Clear()
        ' Read for the account on every refresh, so switching accounts picks up that account's
        ' cheque rule.
        pCONC_ENTREGADO = UCase(PubParametro("CONCILIAR_ENTREGADO", Nothing, Format(Id_Cuenta, "0000"), "", "", ""))
        dtBancosTemp.Rows.Clear()
        dtLibrosTemp.Rows.Clear()
        MostrarTotales()
        Barra.Value = 0
        RellenaGrid("TESMOVLIBROS", GridLibros)
        RellenaGrid("TESMOVBANCOS", GridBancos)
        Barra.Value = Barra.Maximum
        ' The combo stays locked after a refresh so the loaded grids and selections cannot belong
        ' to a different account; Limpiar unlocks it.
        If CboCuentaConsulta.Enabled = True Then CboCuentaConsulta.Enabled = False

    End Sub

    Private Sub frmConciliacionManual_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged

        AcomodaControles()

    End Sub

    ''' <summary>
    ''' Lays out the tab and both grids from the form size. With the delete permission the grid
    ''' height leaves room for the delete button: a tab height of 600 and a button height of 23 give
    ''' 600 − 40 − 23 − 6 = 531, otherwise 560. Each grid takes half the tab width minus 20, so a
    ''' width of 1000 gives 480 and places GridBancos at x = 1000 − 480 − 35 = 485. On Error Resume
    ''' Next keeps a failure on one line from stopping the rest.
    ''' </summary>
    Private Sub AcomodaControles()

        On Error Resume Next
        Dim Ht As Integer
        SSTab.Width = Me.Width
        SSTab.Height = Me.Height - FrameConsultas.Height - 40
        GridLibros.Visible = True
        GridBancos.Visible = True

        If PuedeEliminarLibros Then
            Ht = SSTab.Height - 40 - Cmd_EliminarLibros.Height - 6
        Else
            Ht = SSTab.Height - 40
        End If
        GridLibros.Height = Ht
        ' SSTab.Width / 2 - 20 is a Double assigned to an Integer width under Option Strict Off,
        ' so it is rounded: a width of 1001 gives 480.5, which rounds to the even 480.
        GridLibros.Width = SSTab.Width / 2 - 20
        GridLibros.Location = New Point(0, 0)

        GridBancos.Height = Ht
        GridBancos.Width = SSTab.Width / 2 - 20
        GridBancos.Location = New Point(SSTab.Width - GridLibros.Width - 35, 0)

        ' The delete button sits 4 pixels below GridLibros; it is placed even while hidden.
        Cmd_EliminarLibros.Location = New Point(0, GridLibros.Height + 4)

    End Sub

    ''' <summary>
    ''' Validates the account typed or chosen in the combo and loads its reconciliation date. The
    ''' first four characters give Id_Cuenta; blank text warns the user, and an id_cuenta missing
    ''' from CtaBancos is reported and focus returns to the combo. The date comes from the
    ''' FECHA_CONC parameter through PubParametroAuto, with yesterday's date formatted yyyy/MM/dd as
    ''' its last argument, and is converted with CDate before being shown.
    ''' </summary>
    Private Sub CboCuentaConsulta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCuentaConsulta.LostFocus

        On Error GoTo L0

        Dim NomCuenta As String
        Dim NumCuenta As String
        Dim Sql As String
        Dim Comando As SqlCommand
        Dim DtsCuenta As SqlDataReader
        Dim NumBanco As String
        Dim fecha As String

        NumCuenta = Mid(Trim(CboCuentaConsulta.Text), 1, 4)

        Id_Cuenta = Val(NumCuenta)
        If Len(Trim(NumCuenta)) = 0 Then
            MsgBox("Debe especificar el número de cuenta o seleccionar la cuenta.", MsgBoxStyle.Critical, Me.Text)
            CboCuentaConsulta.Focus()
            Exit Sub
        End If

        Sql = "Select * From CtaBancos Where id_cuenta = @id_cuenta"
        Comando = New SqlCommand(Sql, Glb_cnnServer)
        ' Trim on the integer turns it into a string, so the parameter value is sent as text.
        Comando.Parameters.AddWithValue("@id_cuenta", Trim(Id_Cuenta))
        DtsCuenta = Comando.ExecuteReader

        If DtsCuenta.HasRows = False Then
            DtsCuenta.Close()
            DtsCuenta = Nothing
            MsgBox("La Cuenta especificada " & Id_Cuenta & " no existe.", MsgBoxStyle.Critical, Me.Text)
            CboCuentaConsulta.Focus()
            Exit Sub
        End If
        DtsCuenta.Read()
        NumBanco = DtsCuenta!id_banco
        NumCuenta = DtsCuenta!cuenta
        NomCuenta = DtsCuenta!nombre
        DtsCuenta.Close()
        DtsCuenta = Nothing

        fecha = VOficina.PubParametroAuto("FECHA_CONC", Format(Id_Cuenta, "0000"), "", "", "TESORERIA",
                                "Fecha Actual de Conciliación", Format(DateAdd(DateInterval.Day, -1, Date.Today), "yyyy/MM/dd"))
        DpFechaFin.Value = Format(CDate(fecha), "yyyy/MM/dd")
        Exit Sub
L0:
        ' The reader is closed here only if it was opened before the error.
        If DtsCuenta IsNot Nothing Then DtsCuenta.Close()
        Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( TraerDatosCuenta )")
    End Sub

    ''' <summary>
    ''' Counts the book rows marked "SI" and returns, through the ByRef arguments, the clave, client
    ''' id and payment form of the first such row in grid order. With no selected rows the count is
    ''' 0 and all three strings are empty; GridLibros_CellDoubleClick compares a new selection
    ''' against these values.
    ''' </summary>
    Private Function ContextoSeleccionLibros(ByRef sClaveSel As String, ByRef sClienteSel As String, ByRef sFormaPagoSel As String) As Integer

        Dim cont As Integer = 0
        Dim EstatusConc As String

        sClaveSel = ""
        sClienteSel = ""
        sFormaPagoSel = ""

        For Each Row As DataGridViewRow In GridLibros.Rows
            EstatusConc = Trim(Convert.ToString(Row.Cells("ColConciliarLibros").Value))
            If Trim(EstatusConc) = "SI" Then
                If cont = 0 Then
                    sClaveSel = Trim(Convert.ToString(Row.Cells("ColClaveLibros").Value))
                    sClienteSel = Trim(Convert.ToString(Row.Cells("Col_Id_Cliente").Value))
                    sFormaPagoSel = Trim(Convert.ToString(Row.Cells("Col_c_FormaPago").Value))
                End If
                cont += 1
            End If
        Next

        ContextoSeleccionLibros = cont

    End Function

    ''' <summary>
    ''' Toggles a book row in or out of the selection. Header clicks and double clicks on the
    ''' [Borrar] column are ignored, and a row whose status is "YA" cannot be toggled. A row already
    ''' marked "SI" is unmarked and its entries removed from dtLibrosTemp; otherwise the new row is
    ''' checked against the first selected book row and, if allowed, marked and added.
    ''' </summary>
    Private Sub GridLibros_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridLibros.CellDoubleClick

        Dim Fila As DataGridViewRow
        Dim Status As String
        Dim ClaveCxC As String
        Dim ClveCteCxC As String
        Dim ClaveOtro As String
        Dim ClveCteOtro As String
        Dim FormaPago As String

        If e.RowIndex >= 0 Then

            If e.ColumnIndex >= 0 AndAlso GridLibros.Columns(e.ColumnIndex).Name = "ColElimLibros" Then
                Exit Sub
            End If
            Fila = GridLibros.Rows(e.RowIndex)
            Status = Trim(Convert.ToString(Fila.Cells("ColConciliarLibros").Value))

            If Status = "YA" Then Exit Sub

            Movimiento = Convert.ToString(Fila.Cells("ColMovimientoLibros").Value)
            Cargo = Valor(Convert.ToString(Fila.Cells("ColCargoLibros").Value))
            Abono = Valor(Convert.ToString(Fila.Cells("ColAbonoLibros").Value))

            If Status = "SI" Then
                Fila.Cells("ColConciliarLibros").Value = ""
                Dim rows() As DataRow
                ' Rows are found by Movimiento; Delete on a row added since the table was created
                ' removes it outright, so Rows.Count drops and MostrarTotales sees the change at
                ' once.
                rows = dtLibrosTemp.Select("Movimiento='" & Movimiento & "'", "")

                For i As Integer = 0 To rows.Length - 1
                    rows(i).Delete()
                Next

                MostrarTotales()
                Exit Sub
            End If

            ' The policy date and number go into the shared fields before the checks, so they
            ' change even when the selection is then refused; they are copied to the new row and
            ' to every selected bank row below.
            FechaPolizaABancos = Convert.ToString(Fila.Cells("ColFechaPolizaLibros").Value)
            PolizaABancos = Convert.ToString(Fila.Cells("ColPolizaLibros").Value)

            ClaveCxC = Trim(Convert.ToString(Fila.Cells("ColClaveLibros").Value))
            ClveCteCxC = Trim(Convert.ToString(Fila.Cells("Col_Id_Cliente").Value))

            ClaveOtro = ""
            ClveCteOtro = ""
            FormaPago = ""

            ' These checks run only when another book row is already selected, comparing the new
            ' row with the first selected one.
            If ContextoSeleccionLibros(ClaveOtro, ClveCteOtro, FormaPago) > 0 Then
                ' Differing keys where either one is "TESO" need the CONCILIAR_DIF_TIPO permission
                ' or supervisor approval through frmSupervisor; Supervisor is read after the
                ' dialog closes, anything other than "SI" refuses the row, and it is set back to
                ' "NO" on every path out of this block.
                If ClaveCxC <> ClaveOtro And (UCase(ClaveCxC) = "TESO" Or UCase(ClaveOtro) = "TESO") Then
                    If Not ChecaPermisoDeUsuario(glb_Usuario, "CONCILIAR_DIF_TIPO") Then
                        MsgBox("Requieres Permiso para Conciliar registros de Diferente Tipo ", MsgBoxStyle.Exclamation, "Atencion !!")
                        frmSupervisor.txtPermisoAutorizacion.Text = "CONCILIAR_DIF_TIPO"
                        frmSupervisor.ShowDialog()
                        If Supervisor <> "SI" Then
                            Supervisor = "NO"
                            MsgBox("No Tienes Permiso para Conciliar registros de Diferente Tipo ", MsgBoxStyle.Critical, "Permiso Denegado")
                            Exit Sub
                        End If
                    End If
                    Supervisor = "NO"
                End If

                If UCase(ClaveCxC) = "TESO" Then
                    ' For a new "TESO" row, a client different from the first selected row's needs
                    ' the CONCILIACION_FORZADA permission or supervisor approval unless that first
                    ' row has payment form "01" and a non-empty client. Example: new client C1
                    ' against a first row for C2 paid with "01" passes at once; the same with
                    ' "03", or with an empty client on the first row, asks for permission.
                    If ClveCteCxC <> ClveCteOtro AndAlso (FormaPago <> "01" Or ClveCteOtro = "") Then
                        ' clave CXC (Tesoreria) = Efectivo
                        'clave cliente CxC de tesorería debe ser igual al seleccionado en CxC
                        If Not ChecaPermisoDeUsuario(glb_Usuario, "CONCILIACION_FORZADA") Then
                            MsgBox("Requieres Permiso para conciliar registros para diferentes Cliente que su forma de pago difiera de [Efectivo] ",
                                   MsgBoxStyle.Critical + MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "Atención!!")
                            frmSupervisor.txtPermisoAutorizacion.Text = "CONCILIACION_FORZADA"
                            frmSupervisor.ShowDialog()
                            If Supervisor <> "SI" Then
                                Supervisor = "NO"
                                MsgBox("No Tienes Permiso para realizar una Conciliación Forzada", MsgBoxStyle.Critical, "Permiso Denegado")
                                Exit Sub
                            End If
                        End If
                        Supervisor = "NO"
                    End If
                End If
            End If

            ' The row is marked and a selection row built with the current bank date: the
            ' FechaBanco of the last bank selection, or the default Date value when no bank row is
            ' selected yet.
            Fila.Cells("ColConciliarLibros").Value = "SI"
            RowTemDetalle = dtLibrosTemp.NewRow
            RowTemDetalle("Movimiento") = Movimiento
            RowTemDetalle("Id_Cuenta") = Id_Cuenta
            RowTemDetalle("Cargos") = Cargo
            RowTemDetalle("Abonos") = Abono

            If dtBancosTemp.Rows.Count > 0 Then
                FechaBancoALibros = CDate(dtBancosTemp.Rows(dtBancosTemp.Rows.Count - 1)("FechaBanco"))
            Else
                FechaBancoALibros = Nothing
            End If
            RowTemDetalle("FechaPoliza") = FechaPolizaABancos
            RowTemDetalle("Poliza") = PolizaABancos
            RowTemDetalle("FechaBanco") = FechaBancoALibros

            dtLibrosTemp.Rows.Add(RowTemDetalle)

            ' Every selected bank row takes this book row's policy, so the last book row picked
            ' wins: selecting book A with policy P1 and then book B with P2 leaves all bank rows
            ' carrying P2.
            For Each row As DataRow In dtBancosTemp.Rows
                row("FechaPoliza") = FechaPolizaABancos
                row("Poliza") = PolizaABancos
            Next
            MostrarTotales()

        End If

    End Sub

    ''' <summary>
    ''' Toggles a bank row: an empty status selects it, "SI" or any other non-empty status except
    ''' "YA" unselects it, and "YA" only refreshes the totals. Values are read from the clicked row,
    ''' while the status cell is read and written through CurrentCell's row.
    ''' </summary>
    Private Sub GridBancos_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridBancos.CellDoubleClick

        If e.RowIndex >= 0 Then

            Movimiento = GridBancos.Rows(e.RowIndex).Cells("ColMovimientoBancos").Value.ToString
            Cargo = Valor(GridBancos.Rows(e.RowIndex).Cells("ColCargoBancos").Value.ToString)
            Abono = Valor(GridBancos.Rows(e.RowIndex).Cells("ColAbonoBancos").Value.ToString)
            ' The bank date is taken from the grid text, formatted yyyy/MM/dd by RellenaGrid, and
            ' converted to Date on assignment.
            FechaBancoALibros = GridBancos.Rows(e.RowIndex).Cells("ColFechaBancos").Value

            If Trim(GridBancos.Rows(GridBancos.CurrentCell.RowIndex).Cells("ColConciliarBancos").Value.ToString) <> "YA" Then

                If Trim(GridBancos.Rows(GridBancos.CurrentCell.RowIndex).Cells("ColConciliarBancos").Value.ToString) = "" Then

                    GridBancos.Rows(GridBancos.CurrentCell.RowIndex).Cells("ColConciliarBancos").Value = "SI"
                    RowTemDetalle = dtBancosTemp.NewRow
                    RowTemDetalle("Movimiento") = Movimiento
                    RowTemDetalle("Id_Cuenta") = Id_Cuenta
                    RowTemDetalle("Cargos") = Cargo
                    RowTemDetalle("Abonos") = Abono

                    ' A new bank row takes the policy of the last selected book row, or Nothing
                    ' when no book row is selected.
                    If dtLibrosTemp.Rows.Count > 0 Then

                        FechaPolizaABancos = dtLibrosTemp.Rows(dtLibrosTemp.Rows.Count - 1)("FechaPoliza")
                        PolizaABancos = dtLibrosTemp.Rows(dtLibrosTemp.Rows.Count - 1)("Poliza")

                    Else
                        FechaPolizaABancos = Nothing
                        PolizaABancos = Nothing
                    End If
                    RowTemDetalle("FechaPoliza") = FechaPolizaABancos
                    RowTemDetalle("Poliza") = PolizaABancos
                    RowTemDetalle("FechaBanco") = FechaBancoALibros

                    dtBancosTemp.Rows.Add(RowTemDetalle)

                    ' Every selected book row gets this bank date, so the last bank row picked
                    ' sets FechaBanco for the whole book side.
                    For Each row As DataRow In dtLibrosTemp.Rows
                        row("FechaBanco") = FechaBancoALibros
                    Next

                Else

                    GridBancos.Rows(GridBancos.CurrentCell.RowIndex).Cells("ColConciliarBancos").Value = ""
                    Dim rows() As DataRow
                    ' Entries are matched by Movimiento; having been added since the table was
                    ' created, they leave the table as soon as Delete runs.
                    rows = dtBancosTemp.Select("Movimiento='" & Movimiento & "'", "")
                    For i As Integer = 0 To rows.Length - 1
                        rows(i).Delete()
                    Next

                End If
            End If

            MostrarTotales()
        End If

    End Sub

    ''' <summary>
    ''' Clears "SI" marks and removes "YA" rows in both grids, and resets Cargo and Abono to zero.
    ''' Only the grids change; dtLibrosTemp and dtBancosTemp keep their rows.
    ''' </summary>
    Private Sub DesactivarSeleccionadosLibrosyBancos()

        Dim I As Integer

        Cargo = Nothing
        Abono = Nothing
        While I < GridLibros.Rows.Count
            If Trim(GridLibros.Rows(I).Cells("ColConciliarLibros").Value.ToString) <> "YA" Then
                If Trim(GridLibros.Rows(I).Cells("ColConciliarLibros").Value) = "SI" Then
                    GridLibros.Rows(I).Cells("ColConciliarLibros").Value = ""
                End If
            Else
                GridLibros.Rows.RemoveAt(I)
            End If
            I += 1
        End While

        I = 0
        While I < GridBancos.Rows.Count
            If Trim(GridBancos.Rows(I).Cells("ColConciliarBancos").Value.ToString) <> "YA" Then
                If Trim(GridBancos.Rows(I).Cells("ColConciliarBancos").Value) = "SI" Then
                    GridBancos.Rows(I).Cells("ColConciliarBancos").Value = ""
                End If
            Else
                GridBancos.Rows.RemoveAt(I)
            End If
            I += 1
        End While
    End Sub

    ''' <summary>
    ''' Pairs book and bank rows automatically by equal amounts. It runs only when the checked
    ''' totals boxes are all zero, meaning nothing is selected, and after the user confirms. Each
    ''' unselected book row, top to bottom, is compared with each unselected bank row, and the first
    ''' bank row whose cargo and abono both equal the book row's is paired with it. A paired bank
    ''' row is marked "SI" and never used twice: two book rows of 500.00 against one bank row of
    ''' 500.00 pair only the first book row in sorted order.
    ''' </summary>
    Private Sub AmarrarPorCargosyAbonos()

        Dim I As Integer
        Dim J As Integer
        Dim CargoLibros As Decimal
        Dim AbonoLibros As Decimal
        Dim CxC As String
        Dim CargoBancos As Decimal
        Dim AbonoBancos As Decimal
        Dim CxB As String
        Dim Clave As String
        Dim PolizaLibros As String
        Dim FechaLibros As Date
        Dim FechaBancos As Date
        Dim Concilia_Libros As String
        Dim Concilia_Bancos As String

        ' Sorting both grids newest first makes the top-to-bottom scan prefer the most recent rows
        ' on each side.
        GridLibros.Sort(ColFechaLibros, System.ComponentModel.ListSortDirection.Descending)
        GridBancos.Sort(ColFechaBancos, System.ComponentModel.ListSortDirection.Descending)

        ' Each text such as "0.00" is compared with 0 after implicit conversion; any nonzero box
        ' ends the routine without a message.
        If Not Txt_NumCargosLibros.Text = 0 Or Not Txt_AbonosLibros.Text = 0 Or
            Not Txt_CargosLibros.Text = 0 Or Not Txt_AbonosLibros.Text = 0 Or
             Not Txt_CargosBancos.Text = 0 Or Not Txt_AbonosBancos.Text = 0 Or
             Not Txt_CargosBancos.Text = 0 Or Not Txt_AbonosBancos.Text = 0 Then
            Exit Sub
        Else
            If MsgBox("Deseas que el sistema realice el amarre de forma automatica " & Chr(13) & "de los movimientos en libros listos para la conciliacion ?" & Chr(13) & "Los movimientos seleccionados manualmente se resetearan" & Chr(13) & "en las tablas para ser seleccionados automaticamente", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar amarre automatico de Movimientos a Conciliar") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        CargoLibros = 0
        AbonoLibros = 0
        CxC = ""
        CargoBancos = 0
        AbonoBancos = 0
        CxB = ""
        I = 0
        J = 0
        Clave = ""
        PolizaLibros = ""
        Concilia_Libros = ""
        Concilia_Bancos = ""
        Barra.Value = 0

        While I < GridLibros.Rows.Count
            ' Rows already "SI" or "YA" fall into the empty branch and are skipped, on both sides.
            Concilia_Libros = Trim(GridLibros.Rows(I).Cells("ColConciliarLibros").Value.ToString)
            If Concilia_Libros = "SI" Or Concilia_Libros = "YA" Then
            Else
                Clave = Trim(GridLibros.Rows(I).Cells("ColClaveLibros").Value.ToString)
                ' Amounts are read as formatted text and converted implicitly for the comparison,
                ' then re-read through Valor for the selection row once a match is found.
                CargoLibros = Trim(GridLibros.Rows(I).Cells("ColCargoLibros").Value.ToString)
                AbonoLibros = Trim(GridLibros.Rows(I).Cells("ColAbonoLibros").Value.ToString)
                PolizaLibros = Trim(GridLibros.Rows(I).Cells("ColPolizaLibros").Value.ToString)
                ' The book policy date becomes FechaPoliza on both selection rows and is also
                ' written into the paired bank row's grid cells.
                FechaLibros = CDate(Trim(GridLibros.Rows(I).Cells("ColFechaPolizaLibros").Value))

                While J < GridBancos.Rows.Count
                    Concilia_Bancos = Trim(GridBancos.Rows(J).Cells("ColConciliarBancos").Value.ToString)
                    If Trim(Concilia_Bancos) = "SI" Or Trim(Concilia_Bancos) = "YA" Then
                    Else
                        'Condicion de aplicado el 25/08/2013
                        FechaBancos = CDate(Trim(GridBancos.Rows(J).Cells("ColFechaBancos").Value))

                        CargoBancos = Trim(GridBancos.Rows(J).Cells("ColCargoBancos").Value.ToString)
                        AbonoBancos = Trim(GridBancos.Rows(J).Cells("ColAbonoBancos").Value.ToString)

                        ' Both amounts must match exactly; a book row with cargo 500.00 and abono
                        ' 0 pairs only with a bank row showing the same two values.
                        If CargoLibros = CargoBancos And AbonoLibros = AbonoBancos Then
                            CxC = GridLibros.Rows(I).Cells("ColMovimientoLibros").Value.ToString
                            CargoLibros = Valor(GridLibros.Rows(I).Cells("ColCargoLibros").Value.ToString)
                            AbonoLibros = Valor(GridLibros.Rows(I).Cells("ColAbonoLibros").Value.ToString)

                            RowTemDetalle = dtLibrosTemp.NewRow
                            RowTemDetalle("Movimiento") = CxC
                            RowTemDetalle("Id_Cuenta") = Id_Cuenta
                            RowTemDetalle("Cargos") = CargoLibros
                            RowTemDetalle("Abonos") = AbonoLibros
                            RowTemDetalle("FechaPoliza") = FechaLibros
                            RowTemDetalle("Poliza") = PolizaLibros
                            ' FechaBanco on both selection rows is the bank row's date, while
                            ' FechaPoliza and Poliza are the book row's, so each row of the pair
                            ' records the other's data.
                            RowTemDetalle("FechaBanco") = FechaBancos

                            dtLibrosTemp.Rows.Add(RowTemDetalle)

                            CxB = GridBancos.Rows(J).Cells("ColMovimientoBancos").Value.ToString
                            CargoBancos = Valor(GridBancos.Rows(J).Cells("ColCargoBancos").Value.ToString)
                            AbonoBancos = Valor(GridBancos.Rows(J).Cells("ColAbonoBancos").Value.ToString)

                            RowTemDetalle = dtBancosTemp.NewRow
                            RowTemDetalle("Movimiento") = CxB
                            RowTemDetalle("Id_Cuenta") = Id_Cuenta
                            RowTemDetalle("Cargos") = CargoBancos
                            RowTemDetalle("Abonos") = AbonoBancos
                            RowTemDetalle("FechaPoliza") = FechaLibros
                            RowTemDetalle("Poliza") = PolizaLibros
                            RowTemDetalle("FechaBanco") = FechaBancos

                            dtBancosTemp.Rows.Add(RowTemDetalle)

                            'Termina seleccion.

                            GridLibros.Rows(I).Cells("ColConciliarLibros").Value = "SI"
                            GridBancos.Rows(J).Cells("ColConciliarBancos").Value = "SI"

                            'Se ponen los datos de la poliza del mov en libros hacia bancos, para tener control de los amarres
                            GridBancos.Rows(J).Cells("ColPolizaBancos").Value = PolizaLibros
                            GridBancos.Rows(J).Cells("ColFechaPolizaBancos").Value = FechaLibros

                            'Se pone la fecha del banco en libros para saber a que dia se hizo el amarre.
                            GridLibros.Rows(I).Cells("ColFechaLibrosBancos").Value = FechaBancos
                            ' Exit While stops at the first match, and J returns to 0 for the next
                            ' book row, so every book row scans the bank grid from the top.
                            Exit While
                        End If
                    End If
                    J += 1
                End While
            End If
            I += 1
            J = 0
        End While
        CalcularTotales()
        MostrarTotales()

    End Sub

    ''' <summary>
    ''' Pairs rows like AmarrarPorCargosyAbonos, with the same preconditions, sorting and
    ''' first-match rule, but a pair also needs equal clave and a bank reference whose first seven
    ''' characters equal the book reference. It writes the shared fields PolizaABancos,
    ''' FechaPolizaABancos and FechaBancoALibros as it goes, so afterwards they hold the last rows
    ''' read, and it advances the progress bar once per book row.
    ''' </summary>
    Private Sub AmarrarPorReferencia()

        Dim I As Integer
        Dim J As Integer
        Dim CargoLibros As Decimal
        Dim AbonoLibros As Decimal
        Dim CxC As String
        Dim CargoBancos As Decimal
        Dim AbonoBancos As Decimal
        Dim CxB As String

        Dim Concilia_Libros As String
        Dim Concilia_Bancos As String

        Dim RefLibros As String
        Dim RefBanco As String
        Dim ClaveLibros As String
        Dim ClaveBanco As String

        GridLibros.Sort(ColFechaLibros, System.ComponentModel.ListSortDirection.Descending)
        GridBancos.Sort(ColFechaBancos, System.ComponentModel.ListSortDirection.Descending)

        If Not Txt_NumCargosLibros.Text = 0 Or Not Txt_AbonosLibros.Text = 0 Or
            Not Txt_CargosLibros.Text = 0 Or Not Txt_AbonosLibros.Text = 0 Or
             Not Txt_CargosBancos.Text = 0 Or Not Txt_AbonosBancos.Text = 0 Or
             Not Txt_CargosBancos.Text = 0 Or Not Txt_AbonosBancos.Text = 0 Then
            Exit Sub
        Else
            If MsgBox("Deseas que el sistema realice el amarre de forma automatica " & Chr(13) & "de los movimientos en libros listos para la conciliacion ?" & Chr(13) & "Los movimientos seleccionados manualmente se resetearan" & Chr(13) & "en las tablas para ser seleccionados automaticamente", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar amarre automatico de Movimientos a Conciliar") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        CargoLibros = 0
        AbonoLibros = 0
        CxC = ""
        CargoBancos = 0
        AbonoBancos = 0
        CxB = ""
        I = 0
        J = 0
        Concilia_Libros = ""
        Concilia_Bancos = ""
        Barra.Value = 0

        While I < GridLibros.Rows.Count

            Concilia_Libros = Trim(GridLibros.Rows(I).Cells("ColConciliarLibros").Value.ToString)
            If Concilia_Libros = "SI" Or Concilia_Libros = "YA" Then
            Else
                RefLibros = Trim(GridLibros.Rows(I).Cells("ColReferenciaLibros").Value.ToString)
                ClaveLibros = Trim(GridLibros.Rows(I).Cells("ColClaveLibros").Value.ToString)
                CargoLibros = Trim(GridLibros.Rows(I).Cells("ColCargoLibros").Value.ToString)
                AbonoLibros = Trim(GridLibros.Rows(I).Cells("ColAbonoLibros").Value.ToString)
                PolizaABancos = Trim(GridLibros.Rows(I).Cells("ColPolizaLibros").Value.ToString)
                FechaPolizaABancos = CDate(Trim(GridLibros.Rows(I).Cells("ColFechaPolizaLibros").Value.ToString))

                'En ciertas empresas y bancos las referencias no van con el campo abu del sistema
                If glb_Id_Empresa = "GANADERIA" And Id_Cuenta = "8" Then
                    RefLibros = "10" & Mid(Trim(RefLibros), 4, 5)
                End If

                While J < GridBancos.Rows.Count
                    Concilia_Bancos = Trim(GridBancos.Rows(J).Cells("ColConciliarBancos").Value.ToString)
                    If Trim(Concilia_Bancos) = "SI" Or Trim(Concilia_Bancos) = "YA" Then
                    Else
                        'Condicion de aplicado el 25/08/2013
                        FechaBancoALibros = Trim(GridBancos.Rows(J).Cells("ColFechaBancos").Value.ToString)
                        ' Only the first seven characters of the bank reference are compared, so a
                        ' book reference longer than seven characters never matches; book
                        ' "1234567" matches bank "1234567-99".
                        RefBanco = Mid(Trim(GridBancos.Rows(J).Cells("ColReferenciaBancos").Value.ToString), 1, 7)
                        ClaveBanco = Trim(GridBancos.Rows(J).Cells("ColClaveBancos").Value.ToString)

                        ' Clave, reference and both amounts must all be equal for a pair; dates
                        ' take no part in the match.
                        CargoBancos = Trim(GridBancos.Rows(J).Cells("ColCargoBancos").Value.ToString)
                        AbonoBancos = Trim(GridBancos.Rows(J).Cells("ColAbonoBancos").Value.ToString)

                        'Se requiere el uso de la Referencia para amarrar Libros y Bancos
                        If ClaveLibros = ClaveBanco And RefBanco = RefLibros And CargoLibros = CargoBancos And AbonoLibros = AbonoBancos Then

                            'Condiciones que existieron hasta dia 25/08/2013
                            If Len(RefBanco) >= 7 Then
                                RefBanco = Mid(RefBanco, Len(RefBanco) - 6, 7)
                                ClaveBanco = Mid(ClaveBanco, 1, 6)
                            Else
                                RefBanco = ""
                                ClaveBanco = ""
                            End If
                            CxC = GridLibros.Rows(I).Cells("ColMovimientoLibros").Value.ToString
                            CargoLibros = Valor(GridLibros.Rows(I).Cells("ColCargoLibros").Value.ToString)
                            AbonoLibros = Valor(GridLibros.Rows(I).Cells("ColAbonoLibros").Value.ToString)

                            RowTemDetalle = dtLibrosTemp.NewRow
                            RowTemDetalle("Movimiento") = CxC
                            RowTemDetalle("Id_Cuenta") = Id_Cuenta
                            RowTemDetalle("Cargos") = CargoLibros
                            RowTemDetalle("Abonos") = AbonoLibros
                            RowTemDetalle("FechaPoliza") = FechaPolizaABancos
                            RowTemDetalle("Poliza") = PolizaABancos
                            RowTemDetalle("FechaBanco") = FechaBancoALibros

                            dtLibrosTemp.Rows.Add(RowTemDetalle)

                            CxB = GridBancos.Rows(J).Cells("ColMovimientoBancos").Value.ToString
                            CargoBancos = Valor(GridBancos.Rows(J).Cells("ColCargoBancos").Value.ToString)
                            AbonoBancos = Valor(GridBancos.Rows(J).Cells("ColAbonoBancos").Value.ToString)

                            RowTemDetalle = dtBancosTemp.NewRow
                            RowTemDetalle("Movimiento") = CxB
                            RowTemDetalle("Id_Cuenta") = Id_Cuenta
                            RowTemDetalle("Cargos") = CargoBancos
                            RowTemDetalle("Abonos") = AbonoBancos
                            RowTemDetalle("FechaPoliza") = FechaPolizaABancos
                            RowTemDetalle("Poliza") = PolizaABancos
                            RowTemDetalle("FechaBanco") = FechaBancoALibros

                            dtBancosTemp.Rows.Add(RowTemDetalle)

                            GridLibros.Rows(I).Cells("ColConciliarLibros").Value = "SI"
                            GridBancos.Rows(J).Cells("ColConciliarBancos").Value = "SI"

                            'Se ponen los datos de la poliza del mov en libros hacia bancos, para tener control de los amarres
                            GridBancos.Rows(J).Cells("ColPolizaBancos").Value = PolizaABancos
                            GridBancos.Rows(J).Cells("ColFechaPolizaBancos").Value = FechaPolizaABancos

                            'Se pone la fecha del banco en libros para saber a que dia se hizo el amarre.
                            GridLibros.Rows(I).Cells("ColFechaLibrosBancos").Value = FechaBancoALibros
                            Exit While
                        End If
                    End If
                    J += 1
                End While
            End If
            I += 1
            ' The bar advances once per book row, Maximum first so Value never exceeds it.
            Barra.Maximum = Barra.Value + 1
            Barra.Value = Barra.Value + 1
            J = 0
        End While
        CalcularTotales()
        MostrarTotales()
    End Sub

    ''' <summary>
    ''' ChkUsarReferencia chooses between reference-based and amount-only matching.
    ''' </summary>
    Private Sub Cmd_AmarrarMovimientos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_AmarrarMovimientos.Click

        If ChkUsarReferencia.Checked = True Then
            Call AmarrarPorReferencia()
        Else
            Call AmarrarPorCargosyAbonos()
        End If

    End Sub

    Private Sub GridLibros_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridLibros.CellContentClick

    End Sub

    Private Sub GridBancos_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridBancos.CellContentClick

    End Sub

    ''' <summary>
    ''' An already marked row is unmarked without validation; an unmarked row is checked by
    ''' EsEliminable with messages and stays unmarked if it fails. Clicks on other columns, on
    ''' headers, or without the delete permission do nothing.
    ''' </summary>
    Private Sub GridLibros_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridLibros.CellClick
        ' Manejar el click en el checkbox [Borrar]: solo marca o desmarca y valida.
        ' La eliminacion real ocurre en Cmd_EliminarLibros_Click con confirmacion del usuario.
        If (e.RowIndex < 0 Or e.ColumnIndex < 0) OrElse
           GridLibros.Columns(e.ColumnIndex).Name <> "ColElimLibros" OrElse Not PuedeEliminarLibros Then
            Exit Sub
        End If

        Dim RenglonEliminar As DataGridViewRow = GridLibros.Rows(e.RowIndex)

        If MarcadoParaBorrar(RenglonEliminar) Then
            RenglonEliminar.Cells("ColElimLibros").Value = False
        ElseIf Not EsEliminable(RenglonEliminar, True) Then
            RenglonEliminar.Cells("ColElimLibros").Value = False
        Else
            RenglonEliminar.Cells("ColElimLibros").Value = True
        End If

    End Sub

    ''' <summary>
    ''' A null, DBNull or any non-Boolean value counts as not marked, so rows whose cell was never
    ''' set are treated as unmarked.
    ''' </summary>
    Private Function MarcadoParaBorrar(ByVal Renglon As DataGridViewRow) As Boolean

        ' Indica si el renglon tiene la casilla [Borrar] marcada.
        Dim Valor As Object = Renglon.Cells("ColElimLibros").Value

        MarcadoParaBorrar = TypeOf Valor Is Boolean AndAlso CBool(Valor)

    End Function

    ''' <summary>
    ''' The checks run in the order "YA", "SI", then amounts, so the message shown names the first
    ''' rule that fails, and Avisar set to False suppresses the messages. Example: cargo "0.00" and
    ''' abono "0.00" with an empty status is eligible, while "0.00" and "15.00" is not.
    ''' </summary>
    Private Function EsEliminable(ByVal Renglon As DataGridViewRow, ByVal Avisar As Boolean) As Boolean

        ' Un movimiento de libros solo se puede eliminar si NO esta conciliado,
        ' NO esta marcado para conciliar y TODOS sus importes (cargos y abonos) estan en cero.

        Dim Mov As String = Trim(Convert.ToString(Renglon.Cells("ColMovimientoLibros").Value))
        Dim Conc As String = Trim(Convert.ToString(Renglon.Cells("ColConciliarLibros").Value))

        If Conc = "YA" Then
            If Avisar Then MsgBox("El movimiento " & Mov & " ya esta conciliado, no se puede eliminar.", MsgBoxStyle.Exclamation, "Movimiento conciliado")
            EsEliminable = False
        ElseIf Conc = "SI" Then
            If Avisar Then MsgBox("El movimiento " & Mov & " esta marcado para conciliar. Quitale la marca de la columna [Conc] antes de eliminarlo.", MsgBoxStyle.Exclamation, "Movimiento seleccionado")
            EsEliminable = False
        ElseIf Valor(Convert.ToString(Renglon.Cells("ColCargoLibros").Value)) <> 0 Or Valor(Convert.ToString(Renglon.Cells("ColAbonoLibros").Value)) <> 0 Then
            If Avisar Then MsgBox("El movimiento " & Mov & " tiene importe. Solo se pueden eliminar los movimientos con cargo y abono en ceros.", MsgBoxStyle.Exclamation, "Movimiento con importe")
            EsEliminable = False
        Else
            EsEliminable = True
        End If

    End Function

    ''' <summary>
    ''' The permission is checked again at click time; when it is missing the flag is cleared, the
    ''' button and column are hidden and the layout redone. Marked rows are collected first, and the
    ''' first marked row that fails EsEliminable is unmarked and ends the whole operation, so
    ''' nothing is deleted. Grid rows are removed only after EliminaMovtosLibrosConRespaldo reports
    ''' success, and from the saved Renglones list rather than inside the For Each over
    ''' GridLibros.Rows, which must not change while it is enumerated.
    ''' </summary>
    Private Sub Cmd_EliminarLibros_Click(sender As System.Object, e As System.EventArgs) Handles Cmd_EliminarLibros.Click

        ' Eliminacion MANUAL desde el modulo. Requiere permiso especifico.
        ' La copia se respalda en tesmovlibros_eliminados.
        If Not ChecaPermisoDeUsuario(glb_Usuario, PermisoEliminarLibros) Then
            PuedeEliminarLibros = False
            AplicaPermisoEliminar()
            AcomodaControles()
            MsgBox("No tienes permiso para eliminar movimientos de Libros ( TESO_ELIMINAR_MOVTOS_LIBROS ).", MsgBoxStyle.Critical, "Permiso Denegado")
            Exit Sub
        End If

        ' Se recolectan los renglones marcados.
        Dim Movimientos As New List(Of String)
        Dim Renglones As New List(Of DataGridViewRow)
        For Each row As DataGridViewRow In GridLibros.Rows
            If MarcadoParaBorrar(row) Then
                If Not EsEliminable(row, True) Then
                    row.Cells("ColElimLibros").Value = False
                    Exit Sub
                End If
                Movimientos.Add(Trim(Convert.ToString(row.Cells("ColMovimientoLibros").Value)))
                Renglones.Add(row)
            End If
        Next

        If Movimientos.Count = 0 Then
            MsgBox("Marca en la columna [Borrar] los movimientos que quieras eliminar.", MsgBoxStyle.Information, "Eliminar movimientos de Libros")
            Exit Sub
        End If

        If MsgBox("Se van a eliminar " & Movimientos.Count & " movimiento(s) de LIBROS de la cuenta " & Format(Id_Cuenta, "0000") & "." & vbCr _
                  & vbCr & "Antes de borrarlos el sistema guarda una copia en tesmovlibros_eliminados con tu usuario, tu equipo y la fecha." & vbCr _
                  & "Los movimientos de Bancos no se tocan." & vbCr & vbCr & "Deseas continuar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar movimientos de Libros") = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim Borrados As Integer = 0
        Dim ErrorEliminar As String = ""

        Cursor = Cursors.WaitCursor
        ' Borrados and ErrorEliminar are read after the call for the result messages; on failure
        ' the grid is left untouched.
        Dim Ok As Boolean = EliminaMovtosLibrosConRespaldo(Movimientos, Id_Cuenta, Borrados, ErrorEliminar)
        Cursor = Cursors.Default

        If Not Ok Then
            MsgBox("No se elimino ningun movimiento." & vbCr & vbCr & ErrorEliminar, MsgBoxStyle.Critical, "Eliminar movimientos de Libros")
            Exit Sub
        End If

        ' Se quitan los renglones de la grilla ya borrados y se refrescan los totales.
        For Each Renglon As DataGridViewRow In Renglones
            GridLibros.Rows.Remove(Renglon)
        Next
        MostrarTotales()
        MsgBox("Se eliminaron " & Borrados & " movimiento(s) de Libros. La copia quedo en tesmovlibros_eliminados.", MsgBoxStyle.Information, "Eliminar movimientos de Libros")

    End Sub

    ''' <summary>
    ''' After confirmation, exports GridBancos when rdoBancos is checked and GridLibros otherwise,
    ''' showing the wait cursor during the export.
    ''' </summary>
    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click

        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Cursor = Cursors.WaitCursor
            If rdoBancos.Checked Then
                Exporta_a_Excel(GridBancos)
            Else
                Exporta_a_Excel(GridLibros)
            End If
            Cursor = Cursors.Default
        End If
    End Sub

End Class
