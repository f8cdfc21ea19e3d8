' Measures client contact coverage per branch from one in-memory table of clients. CargarDatos
' fills _dtCartera with one row per client from a stored procedure. It then derives, in order, the
' branch combo, the today/yesterday counts in _movSuc, the summary grid, the departments grid and
' the filtered detail view; ConstruirResumen reads _movSuc, so the movement step must run first.
' The mark buttons write "lost" and "not applicable" rows per client to the server and copy the
' same flags into _dtCartera, so RefrescarTrasCambio can recompute everything without reloading.
' _suspender silences the selection handlers while combos are changed from code, and
' _datosCargados keeps the period and sales controls inert until one load has finished.
Imports System.Data.SqlClient

Public Class frmMedicionCobertura

    ''' <summary>
    ''' Medición de cobertura de contactos.
    ''' Se trabaja sobre un solo conjunto de datos en memoria (la cartera); a partir de
    ''' ese conjunto se calculan el resumen por sucursal y la lista de detalle.
    ''' </summary>
    Private _dtCartera As DataTable   ' cartera completa: Sucursal, cliente, contacto, ventas
    ''' <summary>
    ''' Bound to gridDetalle; AplicarFiltroDetalle rebuilds its whole RowFilter, and the CargarDatos
    ''' error handler compares its Table with _dtCartera to tell whether the new load was bound.
    ''' </summary>
    Private _dvDetalle As DataView    ' vista de detalle con filtro aplicado
    ''' <summary>
    ''' Each array has index 0 for today and 1 for yesterday; keys are trimmed branch names, and
    ''' ConstruirResumen shows 0 and 0 for a branch with no entry.
    ''' </summary>
    Private _movSuc As New Dictionary(Of String, Integer())       ' Sucursal -> {hoy, ayer} por movimiento
    Private _periodoActual As Integer = 0
    ''' <summary>
    ''' Set only when a whole CargarDatos run succeeds.
    ''' </summary>
    Private _datosCargados As Boolean = False
    ''' <summary>
    ''' While True, Filtros_Changed, cboPeriodo_SelectedIndexChanged and
    ''' chkSoloVentas_CheckedChanged return at once, so combo changes made from code trigger no
    ''' filtering or reload.
    ''' </summary>
    Private _suspender As Boolean = False

    Private Sub frmMedicionCobertura_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Setting SelectedIndex below raises the selection handlers; suspension keeps them from
        ' filtering a view that does not exist yet.
        _suspender = True
        EstiloGrid(gridResumen)
        EstiloGrid(gridDetalle)
        EstiloGrid(gridDepto)
        EstiloGrid(gridDeptoDet)

        ' Index 0 of the contact filter is the Case Else branch in AplicarFiltroDetalle: every
        ' client except those marked "No aplica".
        cboPeriodo.SelectedIndex = 0
        cboFiltroContacto.SelectedIndex = 0
        cboSucursalDet.Items.Clear()
        cboSucursalDet.Items.Add("TODAS")
        cboSucursalDet.SelectedIndex = 0
        _suspender = False

        ' The first load always runs with period index 0.
        CargarDatos()
    End Sub

    Private Sub EstiloGrid(ByVal g As DataGridView)
        g.EnableHeadersVisualStyles = False
        g.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(33, 70, 115)
        g.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        g.ColumnHeadersDefaultCellStyle.Font = New Font("Segoe UI", 9, FontStyle.Bold)
        g.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        g.ColumnHeadersHeight = 32
        g.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        g.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(240, 245, 250)
        g.DefaultCellStyle.SelectionBackColor = Color.FromArgb(0, 123, 191)
        g.DefaultCellStyle.SelectionForeColor = Color.White
        g.DefaultCellStyle.Font = New Font("Segoe UI", 9, FontStyle.Regular)
        g.RowTemplate.Height = 25
        g.GridColor = Color.FromArgb(224, 230, 238)
        g.CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
    End Sub

#Region "Carga de datos"

    Private Sub CargarDatos()
        ' The previous table and period are kept so the error handler can put them back when the
        ' new load fails before binding.
        Dim dtAnterior As DataTable = _dtCartera
        Dim periodoAnterior As Integer = _periodoActual
        Try
            Cursor = Cursors.WaitCursor
            btnCalcular.Enabled = False
            ' The period is read once here, so every procedure call in this load uses the same
            ' value.
            _periodoActual = cboPeriodo.SelectedIndex

            ' 1) Armar la tabla maestra en memoria (una fila por cliente)
            _dtCartera = New DataTable
            ' Boolean columns drive the counts, filters and colours; the matching Txt columns hold
            ' only display text.
            _dtCartera.Columns.Add("Sucursal", GetType(String))
            _dtCartera.Columns.Add("id_cliente", GetType(String))
            _dtCartera.Columns.Add("Nombre", GetType(String))
            _dtCartera.Columns.Add("Correo", GetType(Boolean))
            _dtCartera.Columns.Add("Telefono", GetType(Boolean))
            _dtCartera.Columns.Add("TieneContacto", GetType(Boolean))
            _dtCartera.Columns.Add("VentaPeriodo", GetType(Boolean))
            _dtCartera.Columns.Add("Perdido", GetType(Boolean))
            _dtCartera.Columns.Add("NoAplica", GetType(Boolean))
            _dtCartera.Columns.Add("CorreoTxt", GetType(String))
            _dtCartera.Columns.Add("TelTxt", GetType(String))
            _dtCartera.Columns.Add("ContactoTxt", GetType(String))
            _dtCartera.Columns.Add("VentaTxt", GetType(String))
            _dtCartera.Columns.Add("PerdidoTxt", GetType(String))
            _dtCartera.Columns.Add("NoAplicaTxt", GetType(String))
            _dtCartera.Columns.Add("UltCompraTxt", GetType(String))

            Using cmd As New SqlCommand("CLI_SP_Cobertura_Detalle", Conexiones.Glb_cnnServer())
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandTimeout = 180
                ' The user's group is trimmed; a null or empty group is sent as an empty string.
                cmd.Parameters.AddWithValue("@Grupo", If(String.IsNullOrEmpty(NetVariables.Glb_GrupoUsuario), "", NetVariables.Glb_GrupoUsuario.Trim))
                cmd.Parameters.AddWithValue("@Periodo", _periodoActual)
                Using rd As SqlDataReader = cmd.ExecuteReader
                    Do While rd.Read

                        ' Flags arrive as integers, and only exactly 1 becomes True; a DBNull here
                        ' makes Convert.ToInt32 throw, which abandons the load in the Catch below.
                        Dim conCorreo As Boolean = (Convert.ToInt32(rd("Correo")) = 1)
                        Dim conTel As Boolean = (Convert.ToInt32(rd("Telefono")) = 1)
                        Dim conCont As Boolean = (Convert.ToInt32(rd("TieneContacto")) = 1)
                        Dim vtaPeriodo As Boolean = (Convert.ToInt32(rd("VentaPeriodo")) = 1)
                        Dim perdido As Boolean = (Convert.ToInt32(rd("Perdido")) = 1)
                        Dim noAplica As Boolean = (Convert.ToInt32(rd("NoAplica")) = 1)

                        Dim fila As DataRow = _dtCartera.NewRow
                        fila("Sucursal") = rd("Sucursal").ToString.Trim
                        fila("id_cliente") = rd("id_cliente").ToString.Trim
                        fila("Nombre") = rd("Nombre").ToString.Trim
                        fila("Correo") = conCorreo
                        fila("Telefono") = conTel
                        fila("TieneContacto") = conCont
                        fila("VentaPeriodo") = vtaPeriodo
                        fila("Perdido") = perdido
                        fila("NoAplica") = noAplica
                        fila("CorreoTxt") = If(conCorreo, "Sí", "No")
                        fila("TelTxt") = If(conTel, "Sí", "No")
                        fila("ContactoTxt") = If(conCont, "Sí", "No")
                        fila("VentaTxt") = If(vtaPeriodo, "Sí", "No")
                        ' Unlike the other flags, lost and not-applicable show blank instead of
                        ' "No", so only marked clients display text.
                        fila("PerdidoTxt") = If(perdido, "Sí", "")
                        fila("NoAplicaTxt") = If(noAplica, "Sí", "")
                        ' A null last purchase becomes empty text; otherwise the date is stored
                        ' already formatted as text.
                        If IsDBNull(rd("UltimaCompra")) Then
                            fila("UltCompraTxt") = ""
                        Else
                            fila("UltCompraTxt") = Format(Convert.ToDateTime(rd("UltimaCompra")), "dd/MM/yyyy")
                        End If

                        _dtCartera.Rows.Add(fila)
                    Loop
                End Using
            End Using

            ' 2) Vista de detalle sobre la cartera
            _dvDetalle = New DataView(_dtCartera)
            ' Assigning a new view rebinds the grid, which raises DataBindingComplete and
            ' recolours the rows.
            gridDetalle.DataSource = _dvDetalle

            ' 3) Combo de sucursales (toma las sucursales presentes en la cartera cargada)
            CargarComboSucursales()

            ' 4) Actividad diaria (hoy vs ayer) por sucursal
            CalcularMovimientoSucursal()

            ' 5) Resumen a partir de la cartera en memoria
            ConstruirResumen()

            ' 6) Departamentos y lista de detalle
            CargarDepartamentos()
            AplicarFiltroDetalle()             ' respeta filtro y chk "Solo clientes con ventas"
            ' The department detail belongs to a department picked under the previous load, so it
            ' is cleared.
            gridDeptoDet.Rows.Clear()
            lblDeptoSel.Text = "Doble clic en un departamento para ver de qué clientes y sucursales son sus contactos."

            ' Reached only when every step above succeeded; CalcularMovimientoSucursal and
            ' CargarDepartamentos catch their own errors, so they never stop this line.
            _datosCargados = True
            Cursor = Cursors.Default
            btnCalcular.Enabled = True
        Catch ex As Exception
            Cursor = Cursors.Default
            btnCalcular.Enabled = True
            ' If the new table was never bound to the detail view, the previous portfolio stays.
            If _dvDetalle Is Nothing OrElse _dvDetalle.Table IsNot _dtCartera Then
                ' Example: if the procedure fails while rows are being read, _dvDetalle still
                ' wraps the old table, so the old table and period return; after a failure past
                ' the binding, the new table and period stay.
                _dtCartera = dtAnterior
                _periodoActual = periodoAnterior
            End If
            ' _datosCargados is left unchanged, so after a failed first load the period combo and
            ' the checkbox do nothing until a load succeeds.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al calcular")
        End Try
    End Sub

    Private Sub CargarComboSucursales()
        ' Distinct, then default ordinal-free string order; for example, branches Sur, Centro, Sur
        ' yield Centro, Sur.
        Dim sucursales As List(Of String) = _dtCartera.AsEnumerable().Select(Function(r) r.Field(Of String)("Sucursal")).Distinct().OrderBy(Function(s) s).ToList
        _suspender = True
        ' The current choice is kept by text so the rebuilt list can reselect it; if that branch
        ' is gone, index 0 ("TODAS") is chosen.
        Dim sel As String = If(cboSucursalDet.SelectedItem IsNot Nothing, cboSucursalDet.SelectedItem.ToString(), "TODAS")
        cboSucursalDet.Items.Clear()
        cboSucursalDet.Items.Add("TODAS")
        For Each s As String In sucursales
            cboSucursalDet.Items.Add(s)
        Next
        Dim idx As Integer = cboSucursalDet.Items.IndexOf(sel)
        ' Selection happens under suspension, so no filter runs here; CargarDatos applies the
        ' filter itself afterwards.
        cboSucursalDet.SelectedIndex = If(idx >= 0, idx, 0)
        _suspender = False
    End Sub

#End Region

#Region "Resumen y detalle desde la cartera en memoria"

    Private Sub ConstruirResumen()
        gridResumen.Rows.Clear()
        ' The same checkbox also limits the detail list and is sent to the movement and department
        ' procedures.
        Dim soloVentas As Boolean = chkSoloVentas.Checked

        ' Agrupar por sucursal (respetando el filtro "Solo clientes con ventas en el periodo")
        Dim grupos As New Dictionary(Of String, Integer())   ' {conContacto, sinContacto, perdido, noaplica}
        For Each fila As DataRow In _dtCartera.Rows
            If soloVentas AndAlso Not CBool(fila("VentaPeriodo")) Then Continue For
            Dim suc As String = fila("Sucursal").ToString
            ' Counter slots: 0 with contact, 1 without contact, 2 lost, 3 not applicable.
            If Not grupos.ContainsKey(suc) Then grupos(suc) = New Integer(3) {}
            ' Each client lands in exactly one slot, with precedence NoAplica, then Perdido, then
            ' TieneContacto; a client with contact but marked lost counts in slot 2, not 0.
            If CBool(fila("NoAplica")) Then
                grupos(suc)(3) += 1
            ElseIf CBool(fila("Perdido")) Then
                grupos(suc)(2) += 1
            ElseIf CBool(fila("TieneContacto")) Then
                grupos(suc)(0) += 1
            Else
                grupos(suc)(1) += 1
            End If
        Next

        Dim totCon As Integer = 0, totSin As Integer = 0, totPerd As Integer = 0, totNoap As Integer = 0
        ' Branches are listed by total clients, largest first.
        For Each kv As KeyValuePair(Of String, Integer()) In grupos.OrderByDescending(Function(x) x.Value(0) + x.Value(1) + x.Value(2) + x.Value(3))
            Dim con As Integer = kv.Value(0)
            Dim sin As Integer = kv.Value(1)
            Dim perd As Integer = kv.Value(2)
            Dim noap As Integer = kv.Value(3)
            Dim total As Integer = con + sin + perd + noap
            ' The covered figure adds lost and not-applicable to with-contact; for example con 5,
            ' sin 3, perd 1, noap 1 gives total 10 and evaluable 7, so the percentage beside con
            ' shows 70% while con shows 5.
            Dim evaluable As Integer = con + perd + noap
            totCon += con : totSin += sin : totPerd += perd : totNoap += noap

            Dim hoy As Integer = 0, ayer As Integer = 0
            ' On this single-line If, both colon-separated assignments run only when the key
            ' exists.
            If _movSuc.ContainsKey(kv.Key) Then hoy = _movSuc(kv.Key)(0) : ayer = _movSuc(kv.Key)(1)
            ' The array order must match the designer's gridResumen columns: branch, total, con,
            ' covered %, sin, %, perd, %, noap, %, today, yesterday.
            Dim idx As Integer = gridResumen.Rows.Add({kv.Key, total, con, Pct(evaluable, total), sin, Pct(sin, total), perd, Pct(perd, total), noap, Pct(noap, total), hoy, ayer})

            ' This is the unrounded ratio behind the covered percentage: below 30 the cell turns
            ' bold red, at 70 or more bold green, and in between keeps the default style; the 70%
            ' example above turns green.
            Dim pctCon As Double = If(total > 0, evaluable * 100.0 / total, 0)
            If pctCon < 30 Then
                gridResumen.Rows(idx).Cells("colRPctCon").Style.ForeColor = Color.FromArgb(200, 60, 60)
                gridResumen.Rows(idx).Cells("colRPctCon").Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
            ElseIf pctCon >= 70 Then
                gridResumen.Rows(idx).Cells("colRPctCon").Style.ForeColor = Color.FromArgb(33, 136, 56)
                gridResumen.Rows(idx).Cells("colRPctCon").Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
            End If
        Next

        ' Totals cover only the clients that passed the sales filter.
        Dim tot As Integer = totCon + totSin + totPerd + totNoap
        lblTotales.Text = String.Format("TOTAL CARTERA: {0:N0}      Con contacto: {1:N0} ({2})      Sin contacto: {3:N0} ({4})      Perdidos: {5:N0} ({6})      No aplica: {7:N0} ({8})", _
            tot, totCon, Pct(totCon, tot), totSin, Pct(totSin, tot), totPerd, Pct(totPerd, tot), totNoap, Pct(totNoap, tot))
        ' Global coverage uses the same covered definition as each branch row.
        lblGeneral.Text = String.Format("Cobertura global: {0} de la cartera{1} tiene contacto, está marcada como perdido o como no aplica.", Pct(totCon + totPerd + totNoap, tot), If(soloVentas, " con ventas", ""))
    End Sub

    Private Function Pct(ByVal parte As Integer, ByVal total As Integer) As String
        ' A zero or negative total returns "0%" instead of dividing; otherwise Pct(1, 3) gives
        ' 33.3%, rounded to one decimal and written with the current culture's separator.
        If total <= 0 Then Return "0%"
        Return (Math.Round(parte * 100.0 / total, 1)).ToString & "%"
    End Function

    Private Sub AplicarFiltroDetalle()
        If _dvDetalle Is Nothing Then Exit Sub
        Dim conds As New List(Of String)
        ' With filter 4 the sales condition is skipped, so every not-applicable client is listed
        ' regardless of sales.
        If chkSoloVentas.Checked AndAlso cboFiltroContacto.SelectedIndex <> 4 Then conds.Add("VentaPeriodo = true")
        If cboSucursalDet.SelectedItem IsNot Nothing AndAlso cboSucursalDet.SelectedItem.ToString <> "TODAS" Then
            ' Single quotes are doubled so the branch name stays a valid RowFilter literal.
            conds.Add("Sucursal = '" & cboSucursalDet.SelectedItem.ToString.Replace("'", "''") & "'")
        End If
        ' Options 1 and 2 match the summary's sin and con slots exactly; option 3 shows every lost
        ' row, including rows also marked not applicable, which the summary counts as noap.
        Select Case cboFiltroContacto.SelectedIndex
            Case 1 : conds.Add("TieneContacto = false AND Perdido = false AND NoAplica = false")
            Case 2 : conds.Add("TieneContacto = true AND Perdido = false AND NoAplica = false")
            Case 3 : conds.Add("Perdido = true")
            Case 4 : conds.Add("NoAplica = true")
            Case Else : conds.Add("NoAplica = false")   ' "Todos" = lista de trabajo, sin los descartados
        End Select
        ' The Select Case always adds one condition, so the joined filter is never empty.
        _dvDetalle.RowFilter = String.Join(" AND ", conds)
        ' Count reflects the rows left after the filter.
        lblConteo.Text = String.Format("{0:N0} clientes", _dvDetalle.Count)
        ColorearDetalle()
    End Sub

    Private Sub ColorearDetalle()
        ' Every row's style is reset first, so a client whose mark was just removed loses its old
        ' colour; the precedence matches ConstruirResumen.
        For Each r As DataGridViewRow In gridDetalle.Rows
            Dim rv As DataRowView = TryCast(r.DataBoundItem, DataRowView)
            If rv Is Nothing Then Continue For
            r.DefaultCellStyle.ForeColor = Color.Empty
            r.DefaultCellStyle.BackColor = Color.Empty
            r.DefaultCellStyle.Font = Nothing
            If CBool(rv("NoAplica")) Then
                ' Marcados como "No aplica": en gris tenue y cursiva
                r.DefaultCellStyle.ForeColor = Color.Gray
                r.DefaultCellStyle.Font = New Font("Segoe UI", 9, FontStyle.Italic)
            ElseIf CBool(rv("Perdido")) Then
                ' Se lee claramente que se perdió el contacto
                r.DefaultCellStyle.ForeColor = Color.Gray
            ElseIf Not CBool(rv("TieneContacto")) Then
                ' Sin contacto: acento claro
                r.DefaultCellStyle.BackColor = Color.FromArgb(255, 240, 240)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebinding, such as CargarDatos assigning a new view, would otherwise leave rows without
    ''' their colours.
    ''' </summary>
    Private Sub gridDetalle_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles gridDetalle.DataBindingComplete
        ColorearDetalle()
    End Sub

    Private Sub Filtros_Changed(sender As Object, e As EventArgs) Handles cboSucursalDet.SelectedIndexChanged, cboFiltroContacto.SelectedIndexChanged
        If _suspender Then Exit Sub
        AplicarFiltroDetalle()
    End Sub

#End Region

#Region "Se perdió contacto / No aplica  (marcar y desmarcar, en lote)"

    Private Sub btnMarcar_Click(sender As Object, e As EventArgs) Handles btnMarcar.Click
        ' Ids come from SelectedRows, without duplicates.
        Dim ids As List(Of String) = IdsSeleccionados()
        If ids.Count = 0 Then
            MsgBox("Selecciona uno o varios clientes en la lista de detalle.", MsgBoxStyle.Information, "Sin selección")
            Exit Sub
        End If
        ' Cancelling the InputBox returns an empty string, which is saved as a NULL reason; only
        ' the confirmation below stops the action.
        Dim motivo As String = InputBox("Motivo (opcional) por el que se perdió el contacto:", "Se perdió contacto")
        If MsgBox("¿Marcar " & ids.Count & " cliente(s) como 'Se perdió contacto'?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") <> MsgBoxResult.Yes Then Exit Sub
        ' Each client is saved by its own command with no transaction; if one fails, the exception
        ' leaves this handler, earlier clients stay saved and flagged in memory, and no refresh
        ' runs.
        For Each idc As String In ids
            GuardarPerdido(idc, motivo)
            ActualizarPerdidoEnMemoria(idc, True)
        Next
        RefrescarTrasCambio()
    End Sub

    Private Sub btnQuitar_Click(sender As Object, e As EventArgs) Handles btnQuitar.Click
        Dim ids As List(Of String) = IdsSeleccionados()
        If ids.Count = 0 Then
            MsgBox("Selecciona uno o varios clientes en la lista de detalle.", MsgBoxStyle.Information, "Sin selección")
            Exit Sub
        End If
        ' Both marks are removed; deleting a mark the client does not have affects no rows.
        If MsgBox("¿Quitar la marca (perdido / no aplica) a " & ids.Count & " cliente(s)?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") <> MsgBoxResult.Yes Then Exit Sub
        For Each idc As String In ids
            QuitarPerdido(idc)
            QuitarNoAplica(idc)
            ActualizarPerdidoEnMemoria(idc, False)
            ActualizarNoAplicaEnMemoria(idc, False)
        Next
        RefrescarTrasCambio()
    End Sub

    Private Sub btnNoAplica_Click(sender As Object, e As EventArgs) Handles btnNoAplica.Click
        Dim ids As List(Of String) = IdsSeleccionados()
        If ids.Count = 0 Then
            MsgBox("Selecciona uno o varios clientes en la lista de detalle.", MsgBoxStyle.Information, "Sin selección")
            Exit Sub
        End If
        Dim motivo As String = InputBox("Motivo (opcional). Ej: empleado, empresa propia, intercompañía.", "No aplica")
        If MsgBox("¿Marcar " & ids.Count & " cliente(s) como 'No aplica'? Dejarán de contar en la cobertura.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") <> MsgBoxResult.Yes Then Exit Sub
        ' Marking "not applicable" leaves any "lost" mark in place; with both flags set, the
        ' summary counts the client as not applicable.
        For Each idc As String In ids
            GuardarNoAplica(idc, motivo)
            ActualizarNoAplicaEnMemoria(idc, True)
        Next
        RefrescarTrasCambio()
    End Sub

    Private Sub GuardarNoAplica(ByVal idCliente As String, ByVal motivo As String)
        ' Keeps at most one row per client: marking again overwrites the reason, the user and Fum
        ' with the server's time.
        Dim sql As String = " IF EXISTS (SELECT 1 FROM CLI_ContactoNoAplica WHERE id_cliente = @id) " & _
                            "   UPDATE CLI_ContactoNoAplica SET Motivo=@m, id_Usuario=@u, Fum=GETDATE() WHERE id_cliente=@id " & _
                            " ELSE " & _
                            "   INSERT INTO CLI_ContactoNoAplica (id_cliente, Motivo, id_Usuario, Fum) VALUES (@id, @m, @u, GETDATE()) "
        Using cmd As New SqlCommand(sql, Conexiones.Glb_cnnServer())
            cmd.Parameters.AddWithValue("@id", idCliente)
            ' The reason is cut to 200 characters and an empty one becomes NULL; CObj gives both
            ' If branches the type Object.
            cmd.Parameters.AddWithValue("@m", If(String.IsNullOrEmpty(motivo), CObj(DBNull.Value), Microsoft.VisualBasic.Left(motivo, 200)))
            ' The user name is trimmed, then cut to 15 characters.
            cmd.Parameters.AddWithValue("@u", Microsoft.VisualBasic.Left(Trim(NetVariables.Glb_Usuario), 15))
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub QuitarNoAplica(ByVal idCliente As String)
        Using cmd As New SqlCommand("DELETE FROM CLI_ContactoNoAplica WHERE id_cliente = @id", Conexiones.Glb_cnnServer())
            cmd.Parameters.AddWithValue("@id", idCliente)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub ActualizarNoAplicaEnMemoria(ByVal idCliente As String, ByVal noAplica As Boolean)
        ' The client id is escaped for the Select expression; every matching row is updated,
        ' normally one, since the table holds one row per client.
        Dim filas() As DataRow = _dtCartera.Select("id_cliente = '" & idCliente.Replace("'", "''") & "'")
        For Each fila As DataRow In filas
            fila("NoAplica") = noAplica
            fila("NoAplicaTxt") = If(noAplica, "Sí", "")
        Next
    End Sub

    Private Function IdsSeleccionados() As List(Of String)
        Dim ids As New List(Of String)
        For Each r As DataGridViewRow In gridDetalle.SelectedRows
            Dim rv As DataRowView = TryCast(r.DataBoundItem, DataRowView)
            If rv Is Nothing Then Continue For
            Dim idc As String = rv("id_cliente").ToString
            ' List.Contains removes duplicate ids with a linear search per row.
            If Not ids.Contains(idc) Then ids.Add(idc)
        Next
        Return ids
    End Function

    Private Sub GuardarPerdido(ByVal idCliente As String, ByVal motivo As String)
        Dim sql As String = " IF EXISTS (SELECT 1 FROM CLI_ContactoPerdido WHERE id_cliente = @id) " & _
                            "   UPDATE CLI_ContactoPerdido SET Motivo=@m, id_Usuario=@u, Fum=GETDATE() WHERE id_cliente=@id " & _
                            " ELSE " & _
                            "   INSERT INTO CLI_ContactoPerdido (id_cliente, Motivo, id_Usuario, Fum) VALUES (@id, @m, @u, GETDATE()) "
        Using cmd As New SqlCommand(sql, Conexiones.Glb_cnnServer())
            cmd.Parameters.AddWithValue("@id", idCliente)
            cmd.Parameters.AddWithValue("@m", If(String.IsNullOrEmpty(motivo), CObj(DBNull.Value), Microsoft.VisualBasic.Left(motivo, 200)))
            cmd.Parameters.AddWithValue("@u", Microsoft.VisualBasic.Left(Trim(NetVariables.Glb_Usuario), 15))
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub QuitarPerdido(ByVal idCliente As String)
        Using cmd As New SqlCommand("DELETE FROM CLI_ContactoPerdido WHERE id_cliente = @id", Conexiones.Glb_cnnServer())
            cmd.Parameters.AddWithValue("@id", idCliente)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub ActualizarPerdidoEnMemoria(ByVal idCliente As String, ByVal perdido As Boolean)
        Dim filas() As DataRow = _dtCartera.Select("id_cliente = '" & idCliente.Replace("'", "''") & "'")
        For Each fila As DataRow In filas
            fila("Perdido") = perdido
            fila("PerdidoTxt") = If(perdido, "Sí", "")
        Next
    End Sub

    ''' <summary>Tras marcar/desmarcar, recalcula resumen, lista y conteo, y recarga los departamentos.</summary>
    Private Sub RefrescarTrasCambio()
        ' _movSuc is reused as is; only chkSoloVentas_CheckedChanged and CargarDatos recompute it.
        ConstruirResumen()         ' recalcula el resumen por sucursal
        AplicarFiltroDetalle()     ' recolorea filas según marca/filtros
        ' Departments are queried again from the server, so the counts reflect the marks just
        ' saved.
        CargarDepartamentos()      ' refresca deptos informados / clientes distintos
    End Sub

#End Region

#Region "Departamentos (pestaña) y doble clic en el resumen"

    Private Sub CargarDepartamentos()
        Try
            ' The grid is cleared before the query, so after an error it stays empty and only a
            ' message box reports the failure.
            gridDepto.Rows.Clear()
            Using cmd As New SqlCommand("CLI_SP_Cobertura_Departamentos", Conexiones.Glb_cnnServer())
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandTimeout = 120
                cmd.Parameters.AddWithValue("@Grupo", If(String.IsNullOrEmpty(NetVariables.Glb_GrupoUsuario), "", NetVariables.Glb_GrupoUsuario.Trim))
                cmd.Parameters.AddWithValue("@Periodo", _periodoActual)
                ' The checkbox is sent as 1 or 0.
                cmd.Parameters.AddWithValue("@SoloVentas", If(chkSoloVentas.Checked, 1, 0))
                Using rd As SqlDataReader = cmd.ExecuteReader
                    Do While rd.Read
                        gridDepto.Rows.Add({rd("depto").ToString, Convert.ToInt32(rd("Contactos")), Convert.ToInt32(rd("Clientes"))})
                    Loop
                End Using
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( Departamentos )")
        End Try
    End Sub

    Private Sub btnCalcular_Click(sender As Object, e As EventArgs) Handles btnCalcular.Click
        CargarDatos()
    End Sub

    Private Sub cboPeriodo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPeriodo.SelectedIndexChanged
        ' Any period change reloads the whole portfolio and all derived grids.
        If _suspender OrElse Not _datosCargados Then Exit Sub
        CargarDatos()   ' cambia el conjunto de datos -> recarga todo
    End Sub

    Private Sub chkSoloVentas_CheckedChanged(sender As Object, e As EventArgs) Handles chkSoloVentas.CheckedChanged
        If _suspender OrElse Not _datosCargados Then Exit Sub
        ' Movement is recomputed here because the procedure receives the sales flag; the portfolio
        ' itself is not requeried, since the filter is applied in memory.
        CalcularMovimientoSucursal()
        ConstruirResumen()
        AplicarFiltroDetalle()
        CargarDepartamentos()
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    Private Sub gridResumen_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridResumen.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        ' Selecting the branch in the combo raises Filtros_Changed, which filters the detail list;
        ' if the branch is not in the combo, only the tab changes.
        Dim suc As String = CStr(gridResumen.Rows(e.RowIndex).Cells("colRSuc").Value)
        If suc = "" Then Exit Sub
        Dim idx As Integer = cboSucursalDet.Items.IndexOf(suc)
        If idx >= 0 Then cboSucursalDet.SelectedIndex = idx
        SSTab.SelectedTab = tabDetalle
    End Sub

    Private Sub gridDetalle_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridDetalle.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        Dim rv As DataRowView = TryCast(gridDetalle.Rows(e.RowIndex).DataBoundItem, DataRowView)
        If rv Is Nothing Then Exit Sub
        AbrirContactosCliente(rv("id_cliente").ToString, rv("Nombre").ToString)
    End Sub

    Private Sub AbrirContactosCliente(ByVal idCliente As String, ByVal nombre As String)
        ' Works on the default instance of frmContactos, filling and locking the client fields
        ' before the modal dialog opens.
        frmContactos.txtIdClienteConsulta.Text = idCliente
        frmContactos.txtNomClienteConsulta.Text = nombre
        frmContactos.txtIdClienteConsulta.Enabled = False
        frmContactos.txtNomClienteConsulta.Enabled = False
        frmContactos.BtnBuscaClienteConsulta.Enabled = False
        frmContactos.MostrarTodasEmpresas = True
        frmContactos.StartPosition = FormStartPosition.CenterScreen
        frmContactos.ShowDialog()
        ' Reset after the dialog closes so the setting does not carry over to the next opening of
        ' the shared instance.
        frmContactos.MostrarTodasEmpresas = False
        ' A full reload picks up contact changes made in the dialog, using the period still
        ' selected in cboPeriodo.
        CargarDatos()   ' al regresar, recarga la cartera y recalcula
    End Sub

    Private Sub gridDepto_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridDepto.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        ' The department name comes from column colXDepto.
        CargarDeptoDetalle(CStr(gridDepto.Rows(e.RowIndex).Cells("colXDepto").Value))
    End Sub

    Private Sub CargarDeptoDetalle(ByVal depto As String)
        Try
            Cursor = Cursors.WaitCursor
            gridDeptoDet.Rows.Clear()
            lblDeptoSel.Text = "Contactos del departamento:  " & depto
            gridDeptoDet.Rows.Clear()
            Using cmd As New SqlCommand("CLI_SP_Cobertura_DeptoDetalle", Conexiones.Glb_cnnServer())
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandTimeout = 120
                cmd.Parameters.AddWithValue("@Grupo", If(String.IsNullOrEmpty(NetVariables.Glb_GrupoUsuario), "", NetVariables.Glb_GrupoUsuario.Trim))
                cmd.Parameters.AddWithValue("@Periodo", _periodoActual)
                cmd.Parameters.AddWithValue("@SoloVentas", If(chkSoloVentas.Checked, 1, 0))
                cmd.Parameters.AddWithValue("@Depto", depto)
                Using rd As SqlDataReader = cmd.ExecuteReader
                    Dim n As Integer = 0
                    Do While rd.Read
                        gridDeptoDet.Rows.Add({rd("Sucursal").ToString.Trim, rd("id_cliente").ToString.Trim, rd("Cliente").ToString.Trim, _
                                               rd("Contacto").ToString.Trim, rd("Correo").ToString.Trim, rd("Telefono").ToString.Trim})
                        n += 1
                    Loop
                    ' The count is written only after every row is read; after an error the label
                    ' keeps the department name without a count.
                    lblDeptoSel.Text = "Contactos del departamento:  " & depto & "   (" & n & " contactos)"
                End Using
            End Using
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( Detalle departamento )")
        End Try
    End Sub

#End Region

#Region "Actividad diaria (hoy vs ayer) por sucursal"

    ''' <summary>Llena _movSuc (Sucursal -> {hoy, ayer}) y el diario de lblDiario.</summary>
    Private Sub CalcularMovimientoSucursal()
        ' Cleared before the query, so after a failure every summary row shows 0 for today and
        ' yesterday.
        _movSuc.Clear()
        Try
            Dim totHoy As Integer = 0, totAyer As Integer = 0
            Using cmd As New SqlCommand("CLI_SP_Cobertura_Movimiento", Conexiones.Glb_cnnServer())
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandTimeout = 120
                cmd.Parameters.AddWithValue("@Grupo", If(String.IsNullOrEmpty(NetVariables.Glb_GrupoUsuario), "", NetVariables.Glb_GrupoUsuario.Trim))
                cmd.Parameters.AddWithValue("@Periodo", _periodoActual)
                cmd.Parameters.AddWithValue("@SoloVentas", If(chkSoloVentas.Checked, 1, 0))
                Using rd As SqlDataReader = cmd.ExecuteReader
                    Do While rd.Read
                        ' Null counts are taken as 0.
                        Dim hoy As Integer = If(IsDBNull(rd("Hoy")), 0, Convert.ToInt32(rd("Hoy")))
                        Dim ayer As Integer = If(IsDBNull(rd("Ayer")), 0, Convert.ToInt32(rd("Ayer")))
                        ' The key is trimmed to match the trimmed Sucursal values in _dtCartera,
                        ' which ConstruirResumen looks up.
                        _movSuc(rd("Sucursal").ToString.Trim) = New Integer() {hoy, ayer}
                        totHoy += hoy : totAyer += ayer
                    Loop
                End Using
            End Using
            lblDiario.Text = "Contactos con movimiento — Hoy: " & totHoy & "      Ayer: " & totAyer
        Catch ex As Exception
            ' The error is swallowed and shown only in this label, so CargarDatos carries on with
            ' the summary.
            lblDiario.Text = "Actividad diaria: (error al calcular)"
        End Try
    End Sub

#End Region

End Class
