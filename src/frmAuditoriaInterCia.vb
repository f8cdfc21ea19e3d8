' Runs a five-tab audit form that lists problem documents for the user's group and the selected
' branch. Tabs 1 to 3 come from the designer: each search button builds a stored-procedure command
' and hands it to EjecutaSP, which fills the grid, and a Formatea routine then sets headers,
' formats and colours. Tabs 4 and 5 are built in code at load and fetch their own data. They then
' query the SAT status service on pool threads while the UI thread polls a shared counter, and
' compare the answers with the system's values. Double-clicking a row opens a detail dialog for
' the movement, payment or invoice it holds.
Imports System.Data.SqlClient
Imports System.Globalization

Public Class frmAuditoriaInterCia

    ''' <summary>
    ''' Shared highlight colours for every tab. Green marks a status that matches or is valid. Red
    ''' marks a cancellation, a mismatch, an item 180 or more days old, or a payment still applied.
    ''' Amber marks an intermediate age, a payments flag, or an unverifiable case.
    ''' </summary>
    Private ReadOnly cVerde As Color = Color.FromArgb(225, 245, 226)
    Private ReadOnly cRojo As Color = Color.FromArgb(250, 222, 222)
    Private ReadOnly cAmbar As Color = Color.FromArgb(255, 244, 214)
    ''' <summary>
    ''' Set while EscanearP4 runs. That method pumps messages with DoEvents, so without this flag a
    ''' second click on the scan button could start an overlapping scan over the same grid.
    ''' </summary>
    Private _escaneando As Boolean = False

    Private Sub frmAuditoriaInterCia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any failure jumps to the single handler below and skips the rest of the setup. For
        ' example, a failure while filling branches leaves tabs 4 and 5 unbuilt.
        On Error GoTo Err_Load

        ' This combo feeds SucursalSel, which tabs 1, 2, 3 and 5 use for their @Sucursal
        ' parameter; tab 4 has its own branch combo.
        Conexiones.pubRellenarCboSucursales(CboSucursal, True, New String() {"Sucursal"})

        CboTipoP1.Items.AddRange({"TODOS", "PEDIDO_VTA", "COTIZACION", "PREFACTURA", "REMISION"})
        ' The default type is selected by its text, so it must match one of the items just added
        ' exactly.
        CboTipoP1.SelectedItem = "PEDIDO_VTA"

        ' The group shown here is the same value every search in this form sends as @Grupo.
        lblInfo.Text = "Usuario: " & Trim(NetVariables.Glb_Usuario) _
                      & "   |   Grupo: " & Trim(NetVariables.Glb_GrupoUsuario) _
                      & "   |   Doble clic en un renglón para ver el detalle."

        ' Tabs 4 and 5 are created afterwards in code, and their builders style their own grids
        ' with the same routine.
        EstiloGrid(GridP1)
        EstiloGrid(GridP2)
        EstiloGrid(GridP3)
        ConstruirTabSAT()
        ConstruirTabREP()

        Exit Sub
Err_Load:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Load Auditoria )")
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    '---------------------------------------------------------------------------
    '           UTILERÍAS
    '---------------------------------------------------------------------------
    'El cboSucursal trae "TODAS" como primera opción. Lo traducimos a cadena
    'vacía para que el SP no filtre por sucursal.
    Private Function SucursalSel() As String
        Dim s As String = Trim(CboSucursal.Text)
        ' Both spellings of the all-branches entry are recognised, compared upper-cased after
        ' trimming. Any other text is passed through trimmed, so surrounding spaces never reach
        ' the procedure.
        If UCase(s) = "TODAS" OrElse UCase(s) = "TODOS" Then Return ""
        Return s
    End Function

    ''' <summary>
    ''' Gives every grid one look. Turning off header visual styles is what lets the custom header
    ''' colour and font take effect. Fixed column sizing leaves all widths to Encabeza.
    ''' </summary>
    Private Sub EstiloGrid(ByVal g As DataGridView)
        g.EnableHeadersVisualStyles = False
        g.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(31, 58, 95)
        g.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        g.ColumnHeadersDefaultCellStyle.Font = New Font("Segoe UI", 8.5!, FontStyle.Bold)
        g.ColumnHeadersHeight = 30
        g.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(244, 247, 251)
        g.RowsDefaultCellStyle.BackColor = Color.White
        g.GridColor = Color.Gainsboro
        g.BorderStyle = BorderStyle.None
        g.AllowUserToResizeRows = False
        g.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
    End Sub

    ''' <summary>
    ''' Sets caption, width and alignment for one column only if the bound result has it. Missing
    ''' columns are skipped silently, so a procedure that drops or renames a column does not break
    ''' formatting. If both alignment flags are passed, centre wins because it is applied last.
    ''' </summary>
    Private Sub Encabeza(ByVal g As DataGridView, ByVal col As String, ByVal titulo As String, _
                         ByVal ancho As Integer, Optional ByVal alinDer As Boolean = False, _
                         Optional ByVal alinCen As Boolean = False)
        If g.Columns.Contains(col) Then
            g.Columns(col).HeaderText = titulo
            g.Columns(col).Width = ancho
            If alinDer Then g.Columns(col).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            If alinCen Then g.Columns(col).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End If
    End Sub

    '---------------------------------------------------------------------------
    '           EJECUTOR ÚNICO DE SP
    '
    '           Devuelve el número de renglones obtenidos para que cada pestaña
    '           avise cuando no hay información.
    '---------------------------------------------------------------------------
    Private Function EjecutaSP(ByVal Grid As DataGridView, ByVal Cmd As SqlCommand, ByVal lblTot As Label) As Integer
        ' Runs the prepared command as a stored procedure on the shared server connection, binds
        ' the resulting table to the grid and writes the row count to the label. On any failure it
        ' restores the cursor, shows the error and returns 0. The caller then still goes on to its
        ' formatting step.
        On Error GoTo Err_Sp

        ' The wait cursor is reset on both the success path and the error path below.
        Cursor = Cursors.WaitCursor
        Cmd.Connection = Conexiones.Glb_cnnServer()
        Cmd.CommandType = CommandType.StoredProcedure
        ' Three minutes are allowed for the audit queries; a slower query raises a timeout that
        ' lands in the handler below.
        Cmd.CommandTimeout = 180

        Dim Dt As New DataTable()
        Dim Da As New SqlDataAdapter(Cmd)
        ' SqlDataAdapter.Fill opens the connection if it is closed and returns it to its prior
        ' state afterwards, so no explicit Open or Close is needed here.
        Da.Fill(Dt)

        ' Rebinding replaces the previous table and its columns entirely. That is why headers,
        ' formats and colours have to be reapplied after every search.
        Grid.DataSource = Dt
        lblTot.Text = Dt.Rows.Count & " registro(s)"

        Cmd = Nothing
        Cursor = Cursors.Default
        Return Dt.Rows.Count
Err_Sp:
        Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( EjecutaSP )")
        Return 0
    End Function

    ''' <summary>
    ''' Guards the shared export routine. An empty grid gets a message instead, and the user must
    ''' confirm before the grid is handed over.
    ''' </summary>
    Private Sub ExportaSiHay(ByVal Grid As DataGridView)
        If Grid.Rows.Count = 0 Then
            MsgBox("No hay información en el grid para exportar.", MsgBoxStyle.Information, "Exportar a Excel")
            Exit Sub
        End If
        ' vbYes is the Yes result of MsgBox; any other answer exports nothing.
        If MsgBox("¿Deseas exportar la información mostrada a Microsoft Excel?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Exportar a Excel") = vbYes Then
            Conexiones.Exporta_a_Excel(Grid)
        End If
    End Sub

    ''' <summary>
    ''' Drops blank and whitespace-only entries and trims the rest; if nothing remains, no dialog
    ''' opens. For example, tab 2 passes invoice A and invoice B, and a row that only has invoice A
    ''' opens the detail for that one alone.
    ''' </summary>
    Private Sub AbreDetalle(ByVal movs As IEnumerable(Of String))
        Dim Lista As New List(Of String)
        For Each M As String In movs
            If Not String.IsNullOrWhiteSpace(M) Then Lista.Add(M.Trim())
        Next
        If Lista.Count = 0 Then Exit Sub
        Dim F As New frmAuditDetalleDoc()
        F.Movimientos = Lista
        F.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads a cell as trimmed text. It returns an empty string for a negative row index (a header
    ''' click), an absent column or a null value. DBNull also becomes empty, because its ToString is
    ''' empty, so callers can compare with "" without null checks.
    ''' </summary>
    Private Function Celda(ByVal g As DataGridView, ByVal iRow As Integer, ByVal col As String) As String
        If iRow < 0 OrElse Not g.Columns.Contains(col) Then Return ""
        Dim v = g.Rows(iRow).Cells(col).Value
        Return If(v Is Nothing, "", v.ToString().Trim())
    End Function


    '===========================================================================
    '   PESTAÑA 1 — PEDIDOS ATORADOS
    '===========================================================================
    Private Sub BtnBuscarP1_Click(sender As Object, e As EventArgs) Handles BtnBuscarP1.Click
        ' Errors while building parameters or in FormateaP1 land here; EjecutaSP reports its own
        ' errors and returns normally.
        On Error GoTo Err_B

        ' Each ticked checkbox adds one status, and the list is sent comma-joined. For example,
        ' Colocado and Captura ticked gives "COLOCADO,CAPTURA"; with none ticked the search stops
        ' before any query.
        Dim lstEst As New List(Of String)
        If chkColocado.Checked Then lstEst.Add("COLOCADO")
        If chkBackorder.Checked Then lstEst.Add("BACKORDER")
        If chkCaptura.Checked Then lstEst.Add("CAPTURA")
        If chkEnproceso.Checked Then lstEst.Add("ENPROCESO")
        If lstEst.Count = 0 Then
            MsgBox("Selecciona al menos un estatus.", MsgBoxStyle.Information, "Pedidos Atorados")
            Exit Sub
        End If

        Dim tipos As String
        If UCase(Trim(CboTipoP1.Text)) = "TODOS" Then
            tipos = "PEDIDO_VTA,COTIZACION,PREFACTURA,REMISION"
        Else
            tipos = Trim(CboTipoP1.Text)
        End If

        ' The command is created without a connection; EjecutaSP attaches the shared connection,
        ' the stored-procedure type and the timeout.
        Dim Cmd As New SqlCommand("CLI_SP_Audit_PedidosAtorados")
        Cmd.Parameters.Add("@Grupo", SqlDbType.NVarChar, 50).Value = Trim(NetVariables.Glb_GrupoUsuario)
        Cmd.Parameters.Add("@Sucursal", SqlDbType.NVarChar, 25).Value = SucursalSel()
        Cmd.Parameters.Add("@DiasMin", SqlDbType.Int).Value = CInt(NudDiasP1.Value)
        Cmd.Parameters.Add("@Estatus", SqlDbType.NVarChar, 200).Value = String.Join(",", lstEst)
        Cmd.Parameters.Add("@TiposDocto", SqlDbType.NVarChar, 200).Value = tipos

        EjecutaSP(GridP1, Cmd, lblTotP1)
        FormateaP1()
        Exit Sub
Err_B:
        Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Pedidos Atorados )")
    End Sub

    ''' <summary>
    ''' Captions and widths first, then date and number formats, then whole rows are coloured by age
    ''' from the Dias column.
    ''' </summary>
    Private Sub FormateaP1()
        Encabeza(GridP1, "Empresa", "Empresa", 75)
        Encabeza(GridP1, "Sucursal", "Sucursal", 95)
        Encabeza(GridP1, "Tipo", "Tipo Movto.", 100, , True)
        Encabeza(GridP1, "Pedido", "Movimiento", 130)
        Encabeza(GridP1, "Estatus", "Estatus", 85, , True)
        Encabeza(GridP1, "Fecha", "Fecha", 85, , True)
        Encabeza(GridP1, "Dias", "Días", 55, True)
        Encabeza(GridP1, "Cliente", "Cliente", 320)
        Encabeza(GridP1, "Articulos", "Artíc.", 50, True)
        Encabeza(GridP1, "Cantidad", "Cantidad", 80, True)
        Encabeza(GridP1, "Total", "Total", 110, True)
        Encabeza(GridP1, "PedidoMov", "Pedido Mov.", 130)

        If GridP1.Columns.Contains("Fecha") Then GridP1.Columns("Fecha").DefaultCellStyle.Format = "dd/MM/yyyy"
        If GridP1.Columns.Contains("Cantidad") Then GridP1.Columns("Cantidad").DefaultCellStyle.Format = "N2"
        If GridP1.Columns.Contains("Total") Then GridP1.Columns("Total").DefaultCellStyle.Format = "N2"

        ' Age bands: 180 days or more is red, 90 to 179 is amber, and anything lower keeps the
        ' alternating default. For example, 200 gives red, 120 amber and 89 none. A non-numeric or
        ' empty Dias parses to 0 and stays uncoloured.
        For Each Ren As DataGridViewRow In GridP1.Rows
            Dim ldias As Integer = 0
            Integer.TryParse(Celda(GridP1, Ren.Index, "Dias"), ldias)
            If ldias >= 180 Then Ren.DefaultCellStyle.BackColor = cRojo
            If ldias >= 90 AndAlso ldias < 180 Then Ren.DefaultCellStyle.BackColor = cAmbar
        Next
    End Sub

    Private Sub GridP1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridP1.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        ' Only the Pedido column is sent, so the detail dialog shows that single movement.
        AbreDetalle(New String() {Celda(GridP1, e.RowIndex, "Pedido")})
    End Sub

    Private Sub BtnExpP1_Click(sender As Object, e As EventArgs) Handles BtnExpP1.Click
        ExportaSiHay(GridP1)
    End Sub


    '===========================================================================
    '   PESTAÑA 2 — DESCUADRE DE CANCELACIÓN INTERCIA
    '===========================================================================
    Private Sub BtnBuscarP2_Click(sender As Object, e As EventArgs) Handles BtnBuscarP2.Click
        ' Group and branch are the only filters on this tab.
        On Error GoTo Err_B

        Dim Cmd As New SqlCommand("CLI_SP_Audit_DescuadreInterCia")
        Cmd.Parameters.Add("@Grupo", SqlDbType.NVarChar, 50).Value = Trim(NetVariables.Glb_GrupoUsuario)
        Cmd.Parameters.Add("@Sucursal", SqlDbType.NVarChar, 25).Value = SucursalSel()

        EjecutaSP(GridP2, Cmd, lblTotP2)
        FormateaP2()
        Exit Sub
Err_B:
        Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Descuadre InterCia )")
    End Sub

    Private Sub FormateaP2()
        Encabeza(GridP2, "Pedido", "Pedido / Mov.", 135)
        Encabeza(GridP2, "Fecha", "Fecha", 90, , True)
        Encabeza(GridP2, "Fac_A", "Factura A", 130)
        Encabeza(GridP2, "Emp_A", "Empresa A", 75, , True)
        Encabeza(GridP2, "Sis_A", "Sistema A", 85, , True)
        Encabeza(GridP2, "SAT_A", "SAT A", 80, , True)
        Encabeza(GridP2, "Pagos_A", "Pagos A", 65, , True)
        Encabeza(GridP2, "Fac_B", "Factura B", 130)
        Encabeza(GridP2, "Emp_B", "Empresa B", 75, , True)
        Encabeza(GridP2, "Sis_B", "Sistema B", 85, , True)
        Encabeza(GridP2, "SAT_B", "SAT B", 80, , True)
        Encabeza(GridP2, "Pagos_B", "Pagos B", 65, , True)
        Encabeza(GridP2, "Descuadre", "Descuadre", 95, , True)
        Encabeza(GridP2, "Situacion", "Situación (acción pendiente)", 330)

        If GridP2.Columns.Contains("Fecha") Then GridP2.Columns("Fecha").DefaultCellStyle.Format = "dd/MM/yyyy"

        ' For each row, every system and SAT status cell is coloured by its text, and each
        ' payments flag cell is highlighted when it reads SI.
        For Each Ren As DataGridViewRow In GridP2.Rows
            PintaEstatus(Ren, "Sis_A")
            PintaEstatus(Ren, "SAT_A")
            PintaEstatus(Ren, "Sis_B")
            PintaEstatus(Ren, "SAT_B")
            PintaPagos(Ren, "Pagos_A")
            PintaPagos(Ren, "Pagos_B")
        Next
    End Sub

    ''' <summary>
    ''' Highlights one payments cell in amber and bold when its text is SI, compared upper-cased;
    ''' any other value, or a missing column, leaves the cell as it is.
    ''' </summary>
    Private Sub PintaPagos(ByVal row As DataGridViewRow, ByVal col As String)
        If row.DataGridView.Columns.Contains(col) AndAlso UCase(Celda(row.DataGridView, row.Index, col)) = "SI" Then
            row.Cells(col).Style.BackColor = cAmbar
            row.Cells(col).Style.Font = New Font(row.DataGridView.Font, FontStyle.Bold)
        End If
    End Sub

    ''' <summary>
    ''' Colours a status cell red for the revoked or cancelled values and green for ACTUALIZAD or
    ''' VIGENTE. The comparison uses the upper-cased, trimmed text, so "Vigente" also turns green;
    ''' any other value stays uncoloured.
    ''' </summary>
    Private Sub PintaEstatus(ByVal row As DataGridViewRow, ByVal col As String)
        If Not row.DataGridView.Columns.Contains(col) Then Exit Sub
        Select Case UCase(Celda(row.DataGridView, row.Index, col))
            Case "REVOCADO", "CANCELADO", "CANCELADO".ToUpper()
                row.Cells(col).Style.BackColor = cRojo
            Case "ACTUALIZAD", "VIGENTE"
                row.Cells(col).Style.BackColor = cVerde
        End Select
    End Sub

    Private Sub GridP2_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridP2.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        ' Both invoices of the pair are sent, and AbreDetalle drops whichever side is blank.
        AbreDetalle(New String() {Celda(GridP2, e.RowIndex, "Fac_A"), Celda(GridP2, e.RowIndex, "Fac_B")})
    End Sub

    Private Sub BtnExpP2_Click(sender As Object, e As EventArgs) Handles BtnExpP2.Click
        ExportaSiHay(GridP2)
    End Sub


    '===========================================================================
    '   PESTAÑA 3 — APLICADO SIN TIMBRAR
    '===========================================================================
    Private Sub BtnBuscarP3_Click(sender As Object, e As EventArgs) Handles BtnBuscarP3.Click
        On Error GoTo Err_B

        ' PAGOS when the payments radio button is checked, otherwise FACTURAS; the months spinner
        ' goes as a whole number.
        Dim tipo As String = If(rbPagos.Checked, "PAGOS", "FACTURAS")

        Dim Cmd As New SqlCommand("CLI_SP_Audit_SinTimbrar")
        Cmd.Parameters.Add("@Grupo", SqlDbType.NVarChar, 50).Value = Trim(NetVariables.Glb_GrupoUsuario)
        Cmd.Parameters.Add("@Sucursal", SqlDbType.NVarChar, 25).Value = SucursalSel()
        Cmd.Parameters.Add("@Meses", SqlDbType.Int).Value = CInt(NudMesesP3.Value)
        Cmd.Parameters.Add("@Tipo", SqlDbType.NVarChar, 10).Value = tipo

        EjecutaSP(GridP3, Cmd, lblTotP3)
        FormateaP3()
        Exit Sub
Err_B:
        Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Aplicado sin Timbrar )")
    End Sub

    Private Sub FormateaP3()
        Encabeza(GridP3, "Empresa", "Empresa", 75)
        Encabeza(GridP3, "Sucursal", "Sucursal", 95)
        Encabeza(GridP3, "Movimiento", "Movimiento", 135)
        Encabeza(GridP3, "Pago", "Pago", 165)
        Encabeza(GridP3, "Tipo", "Tipo", 85, , True)
        Encabeza(GridP3, "Fecha", "Fecha", 90, , True)
        Encabeza(GridP3, "Dias", "Días", 55, True)
        Encabeza(GridP3, "Cliente", "Cliente", 300)
        Encabeza(GridP3, "Total", "Total", 110, True)
        Encabeza(GridP3, "MetodoPago", "Método Pago", 90, , True)
        Encabeza(GridP3, "FacturasPPD", "Facturas PPD (sin REP)", 280)

        If GridP3.Columns.Contains("Fecha") Then GridP3.Columns("Fecha").DefaultCellStyle.Format = "dd/MM/yyyy"
        If GridP3.Columns.Contains("Total") Then GridP3.Columns("Total").DefaultCellStyle.Format = "N2"
    End Sub

    ''' <summary>
    ''' The radio button is read at click time. With payments checked, the Pago column opens the
    ''' payment detail dialog; otherwise the Movimiento column goes through AbreDetalle.
    ''' </summary>
    Private Sub GridP3_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridP3.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        If rbPagos.Checked Then
            Dim pago As String = Celda(GridP3, e.RowIndex, "Pago")
            ' An empty payment value opens nothing.
            If pago <> "" Then
                Dim FPago As New frmAuditDetallePago()
                FPago.Pago = pago
                FPago.ShowDialog()
            End If
        Else
            AbreDetalle(New String() {Celda(GridP3, e.RowIndex, "Movimiento")})
        End If
    End Sub

    Private Sub BtnExpP3_Click(sender As Object, e As EventArgs) Handles BtnExpP3.Click
        ExportaSiHay(GridP3)
    End Sub

    '===========================================================================
    '   PESTAÑA 4 — VERIFICAR ESTATUS SAT (solo de evidencia, sin modificar nada)
    '
    '   No actualiza nada en el sistema: consulta el webservice del SAT y
    '   compara su respuesta contra el estatus que tiene el sistema. Sirve para
    '   ventilar qué tantas facturas en InterCia fueron realmente canceladas
    '   desde SAT y no se reflejaron en este sistema.
    '===========================================================================
    Private tabP4 As TabPage
    ''' <summary>
    ''' Tab 4's controls are fields because ConstruirTabSAT creates them once at load, and the load,
    ''' scan and single-lookup routines all read them later.
    ''' </summary>
    Private GridP4 As DataGridView
    Private CboEmpresaP4 As ComboBox
    Private CboSucursalP4 As ComboBox
    Private DpFIniP4 As DateTimePicker
    Private DpFFinP4 As DateTimePicker
    Private chkSoloConflictoP4 As CheckBox
    Private chkSoloPendientesP4 As CheckBox
    Private NudMaxP4 As NumericUpDown
    Private NudHilosP4 As NumericUpDown
    Private lblTotP4 As Label

    ''' <summary>
    ''' Builds tab 4 in code: a top panel with filters, limits and four buttons, plus a grid that
    ''' fills the rest. Each button is wired to a lambda that ignores the event arguments and calls
    ''' the matching routine.
    ''' </summary>
    Private Sub ConstruirTabSAT()
        ' The tab is added to the designer's tab control at load, after tabs 1 to 3.
        tabP4 = New TabPage("4. Verificar Estatus SAT") With {.UseVisualStyleBackColor = True, .Padding = New Padding(3)}
        Tabs.TabPages.Add(tabP4)

        Dim pnl As New Panel With {.Dock = DockStyle.Top, .Height = 80}

        pnl.Controls.Add(New Label With {.Text = "Empresa:", .Location = New Point(8, 15), .AutoSize = True})
        CboEmpresaP4 = New ComboBox With {.Location = New Point(70, 11), .Width = 110, .DropDownStyle = ComboBoxStyle.DropDownList}
        CboEmpresaP4.Items.AddRange({"TODAS", "EAGLE", "ZALBERIX", "SELDETOR", "MELDAFEN", "EVSAVIK"})
        ' Index 0 is TODAS, which CargarP4 turns into an empty company filter.
        CboEmpresaP4.SelectedIndex = 0
        pnl.Controls.Add(CboEmpresaP4)

        pnl.Controls.Add(New Label With {.Text = "Sucursal:", .Location = New Point(195, 15), .AutoSize = True})
        CboSucursalP4 = New ComboBox With {.Location = New Point(252, 11), .Width = 150, .DropDownStyle = ComboBoxStyle.DropDownList}
        Conexiones.pubRellenarCboSucursales(CboSucursalP4, True, New String() {"Sucursal"})
        pnl.Controls.Add(CboSucursalP4)

        pnl.Controls.Add(New Label With {.Text = "Del:", .Location = New Point(415, 15), .AutoSize = True})
        ' By default the range starts 90 days back and ends today.
        DpFIniP4 = New DateTimePicker With {.Location = New Point(447, 11), .Width = 110, .Format = DateTimePickerFormat.Short, .Value = Date.Now.AddDays(-90)}
        pnl.Controls.Add(DpFIniP4)

        pnl.Controls.Add(New Label With {.Text = "Al:", .Location = New Point(565, 15), .AutoSize = True})
        DpFFinP4 = New DateTimePicker With {.Location = New Point(590, 11), .Width = 110, .Format = DateTimePickerFormat.Short, .Value = Date.Now}
        pnl.Controls.Add(DpFFinP4)

        lblTotP4 = New Label With {.Location = New Point(720, 15), .AutoSize = True, .Font = New Font("Segoe UI", 9.0!, FontStyle.Bold), .ForeColor = Color.FromArgb(31, 58, 95)}
        pnl.Controls.Add(lblTotP4)

        ' Both filters start ticked, so by default the first load sends 1 for both bit parameters.
        chkSoloConflictoP4 = New CheckBox With {.Text = "Solo InterCia en conflicto", .Location = New Point(8, 50), .AutoSize = True, .Checked = True}
        pnl.Controls.Add(chkSoloConflictoP4)

        chkSoloPendientesP4 = New CheckBox With {.Text = "Solo pendientes (con UUID, no cancelada en sistema)", .Location = New Point(200, 50), .AutoSize = True, .Checked = True}
        pnl.Controls.Add(chkSoloPendientesP4)

        pnl.Controls.Add(New Label With {.Text = "Máx:", .Location = New Point(500, 52), .AutoSize = True})
        ' Caps how many candidates the procedure may return, between 1 and 2000.
        NudMaxP4 = New NumericUpDown With {.Location = New Point(534, 49), .Width = 58, .Minimum = 1, .Maximum = 2000, .Value = 100}
        pnl.Controls.Add(NudMaxP4)

        pnl.Controls.Add(New Label With {.Text = "Hilos:", .Location = New Point(600, 52), .AutoSize = True})
        ' Sets the number of concurrent SAT queries for the scan, from 1 to 12. EscanearP4 uses it
        ' both as the parallelism limit and as the minimum connection limit.
        NudHilosP4 = New NumericUpDown With {.Location = New Point(640, 49), .Width = 46, .Minimum = 1, .Maximum = 12, .Value = 6}
        pnl.Controls.Add(NudHilosP4)

        Dim btnCargar As New Button With {.Text = "Cargar candidatos", .Location = New Point(700, 47), .Width = 120}
        Dim btnEscanear As New Button With {.Text = "Escanear SAT", .Location = New Point(825, 47), .Width = 110}
        Dim btnConsultar As New Button With {.Text = "Consultar seleccionada", .Location = New Point(940, 47), .Width = 150}
        Dim btnExportar As New Button With {.Text = "Exportar", .Location = New Point(1095, 47), .Width = 90}

        AddHandler btnCargar.Click, Sub() CargarP4()
        AddHandler btnEscanear.Click, Sub() EscanearP4()
        AddHandler btnConsultar.Click, Sub() ConsultaUnaP4()
        AddHandler btnExportar.Click, Sub() ExportaSiHay(GridP4)

        pnl.Controls.AddRange(New System.Windows.Forms.Control() {btnCargar, btnEscanear, btnConsultar, btnExportar})

        ' The grid is read-only with full-row selection, so clicking any cell selects the row that
        ' ConsultaUnaP4 then reads through CurrentRow.
        GridP4 = New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True,
                                        .AllowUserToAddRows = False, .RowHeadersVisible = False,
                                        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None,
                                        .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
        EstiloGrid(GridP4)
        ' A double-click anywhere in the grid calls the single lookup, which works from CurrentRow
        ' rather than from the clicked cell.
        AddHandler GridP4.CellDoubleClick, Sub() ConsultaUnaP4()
        ' Docking is laid out from the back of the z-order, and the control added last sits at the
        ' back. Adding the grid before the panel lets the panel take the top strip and the grid
        ' fill what remains.
        tabP4.Controls.Add(GridP4)
        tabP4.Controls.Add(pnl)
    End Sub

    ''' <summary>
    ''' Loads the candidates with its own command instead of EjecutaSP, because two empty columns
    ''' must be added to the table before binding.
    ''' </summary>
    Private Sub CargarP4()
        On Error GoTo Err_C
        Cursor = Cursors.WaitCursor

        Dim suc As String = Trim(CboSucursalP4.Text)
        ' Same all-branches rule as SucursalSel, applied to tab 4's own combo.
        If UCase(suc) = "TODAS" OrElse UCase(suc) = "TODOS" Then suc = ""

        Dim Cmd As New SqlCommand("CLI_SP_Audit_CandidatosSAT", Conexiones.Glb_cnnServer())
        Cmd.CommandType = CommandType.StoredProcedure
        Cmd.CommandTimeout = 180
        Cmd.Parameters.Add("@Grupo", SqlDbType.NVarChar, 50).Value = Trim(NetVariables.Glb_GrupoUsuario)
        Cmd.Parameters.Add("@Sucursal", SqlDbType.NVarChar, 25).Value = suc
        ' TODAS becomes an empty string so the company is not filtered; any other choice is sent
        ' trimmed.
        Cmd.Parameters.Add("@Empresa", SqlDbType.NVarChar, 15).Value = If(UCase(Trim(CboEmpresaP4.Text)) = "TODAS", "", Trim(CboEmpresaP4.Text))
        ' Only the date part of each picker is sent, so both parameters carry midnight of the
        ' chosen day whatever time the picker holds.
        Cmd.Parameters.Add("@FIni", SqlDbType.DateTime).Value = DpFIniP4.Value.Date
        Cmd.Parameters.Add("@FFin", SqlDbType.DateTime).Value = DpFFinP4.Value.Date
        ' Each checkbox goes as a bit, 1 when ticked and 0 otherwise.
        Cmd.Parameters.Add("@SoloConflicto", SqlDbType.Bit).Value = If(chkSoloConflictoP4.Checked, 1, 0)
        Cmd.Parameters.Add("@SoloPendientes", SqlDbType.Bit).Value = If(chkSoloPendientesP4.Checked, 1, 0)
        Cmd.Parameters.Add("@Max", SqlDbType.Int).Value = CInt(NudMaxP4.Value)

        Dim Dt As New DataTable()
        Dim Da As New SqlDataAdapter(Cmd)
        Da.Fill(Dt)

        ' Added empty before binding so the grid creates columns for them. EscanearP4 writes the
        ' SAT status and the verdict into these columns and colours their cells.
        Dt.Columns.Add("SAT_Real", GetType(String))
        Dt.Columns.Add("Coincide", GetType(String))

        GridP4.DataSource = Dt
        FormateaP4()
        lblTotP4.Text = Dt.Rows.Count & " candidato(s).  Pulsa 'Escanear SAT' para verificar."
        Cursor = Cursors.Default
        Exit Sub
Err_C:
        Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Cargar candidatos SAT )")
    End Sub

    ''' <summary>
    ''' Sets headers for the visible columns. The issuer, receiver, total and related columns stay
    ''' bound but hidden, because EscanearP4 and ConsultaUnaP4 read them from the bound rows.
    ''' </summary>
    Private Sub FormateaP4()
        Encabeza(GridP4, "Empresa", "Empresa", 70)
        Encabeza(GridP4, "Sucursal", "Sucursal", 95)
        Encabeza(GridP4, "Movimiento", "Movimiento", 130)
        Encabeza(GridP4, "Fecha", "Fecha", 85, , True)
        Encabeza(GridP4, "Cliente", "Cliente", 230)
        Encabeza(GridP4, "UUID", "UUID", 250)
        Encabeza(GridP4, "EstatusSistema", "Estatus Doc", 90, , True)
        Encabeza(GridP4, "SatSistema", "SAT (sistema)", 100, , True)
        Encabeza(GridP4, "SAT_Real", "SAT (real)", 100, , True)
        Encabeza(GridP4, "Coincide", "¿Coincide?", 230)

        If GridP4.Columns.Contains("Fecha") Then
            GridP4.Columns("Fecha").DefaultCellStyle.Format = "dd/MM/yyyy"
        End If

        For Each c As String In New String() {"IdCliente", "RFC_Emisor", "RFC_Receptor", "Total", "CveDocumento"}
            If GridP4.Columns.Contains(c) Then GridP4.Columns(c).Visible = False
        Next
    End Sub

    '   Lanza el escaneo en una tarea de fondo con varios hilos para no congelar la
    '   pantalla. La UI sigue respondiendo y se va actualizando el contador. Una vez
    '   terminado, la celda '¿Coincide?' de cada renglón queda en verde, ámbar o rojo:
    '   así se distingue de un vistazo qué factura viene bien y cuál está inconsistente
    '   y vale la pena cancelar o refacturar dependiendo el caso.
    Private Sub EscanearP4()
        ' Re-entry guard. The flag is set just before the background work starts and cleared in
        ' Finally on every path.
        If _escaneando Then Exit Sub
        Try
            ' A scan needs loaded candidates, because the bound row views supply every value read
            ' below.
            If GridP4 Is Nothing OrElse GridP4.Rows.Count = 0 Then
                MsgBox("Primero pulsa 'Cargar candidatos'.", MsgBoxStyle.Information, "Verificar SAT")
                Exit Sub
            End If

            Dim total As Integer = GridP4.Rows.Count
            Dim hilos As Integer = CInt(NudHilosP4.Value)

            If MsgBox("Se consultará el estatus real al SAT de " & total & " factura(s), en " _
                & hilos & " consultas simultáneas." & vbCrLf & _
                "No se modifica nada en el sistema, solo se compara. ¿Continuar?", _
                MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Escanear SAT") <> vbYes Then Exit Sub

            '   Todo lo que vamos a tocar se toma del hilo principal, antes de lanzar
            '   el escaneo en segundo plano.
            Dim lista As New List(Of String())
            For Each r As DataGridViewRow In GridP4.Rows
                ' Rows without a bound DataRowView are skipped. Each entry holds trimmed text by
                ' index: 0 movement, 1 UUID, 2 issuer RFC, 3 receiver RFC, 4 total. The worker
                ' refers to them only by these indices, and a missing column here raises into the
                ' Catch below.
                Dim rowv = TryCast(r.DataBoundItem, DataRowView)
                If rowv Is Nothing Then Continue For
                lista.Add(New String() {rowv("Movimiento").ToString().Trim(), _
                                        rowv("UUID").ToString().Trim(), _
                                        rowv("RFC_Emisor").ToString().Trim(), _
                                        rowv("RFC_Receptor").ToString().Trim(), _
                                        rowv("Total").ToString().Trim()})
            Next

            ' Raises the process-wide per-host connection limit to at least the thread count, so
            ' concurrent requests made through ServicePointManager are not queued behind a lower
            ' limit. The limit is never lowered.
            If Net.ServicePointManager.DefaultConnectionLimit < hilos Then
                Net.ServicePointManager.DefaultConnectionLimit = hilos
            End If
            Try
                ' OR-ing keeps whatever protocols are already enabled and adds TLS 1.2; the empty
                ' Catch ignores a runtime that rejects the value.
                Net.ServicePointManager.SecurityProtocol = Net.ServicePointManager.SecurityProtocol Or Net.SecurityProtocolType.Tls12
            Catch
            End Try

            ' A thread-safe store for the worker results. hechos is a captured local that the
            ' workers increment with Interlocked so the UI thread can show progress.
            Dim resultados As New Concurrent.ConcurrentDictionary(Of String, String)()
            Dim hechos As Integer = 0

            _escaneando = True
            Cursor = Cursors.WaitCursor

            '   El trabajo pesado (las llamadas al webservice) corre en hilos del pool; el hilo
            '   de interfaz solo lee el contador y repinta. No se toca la grilla desde
            '   los hilos de consulta.
            Dim tareabg = Threading.Tasks.Task.Run(Sub()
                                                       ' Parallel.ForEach blocks its own thread until every
                                                       ' entry is done, with at most hilos entries in
                                                       ' flight. Wrapping it in Task.Run keeps that wait
                                                       ' off the UI thread.
                                                       Threading.Tasks.Parallel.ForEach(lista, _
                                                           New Threading.Tasks.ParallelOptions With {.MaxDegreeOfParallelism = hilos},
                                                           Sub(it)
                                                               '   Solo se reintenta cuando el resultado es ambiguo
                                                               '   (error o sin respuesta).
                                                               Dim estado As String = ""
                                                               ' A candidate without a UUID is never sent to the
                                                               ' service; it gets the (sin UUID) marker, which the
                                                               ' crossing step treats as unverifiable.
                                                               If it(1) = "" Then
                                                                   estado = "(sin UUID)"
                                                               Else
                                                                   ' The query string is built from UUID, issuer RFC,
                                                                   ' receiver RFC and total, in that order.
                                                                   Dim peticion As String = "id=" & it(1) & "&re=" & it(2) & "&rr=" & it(3) & "&tt=" & it(4)
                                                                   Dim intento As Integer = 0
                                                                   ' Up to three attempts, with a 300 ms sleep after
                                                                   ' each ambiguous one except the last. Trace: error
                                                                   ' on try 1, sleep; error on try 2, sleep; error on
                                                                   ' try 3 with intento at 3, no sleep, and the loop
                                                                   ' ends with estado still (error). A definite state
                                                                   ' exits at once.
                                                                   Do
                                                                       intento += 1
                                                                       Try
                                                                           Dim cSAT As SAT_ConsultaResult = SAT_WSDL.ConsultarEstatusCFDI(peticion)
                                                                           ' A null result or a blank Estado counts as (sin
                                                                           ' respuesta), which the loop retries.
                                                                           estado = If(cSAT IsNot Nothing AndAlso Trim(cSAT.Estado) <> "", Trim(cSAT.Estado), "(sin respuesta)")
                                                                       Catch
                                                                           estado = "(error)"
                                                                       End Try
                                                                       If estado <> "(error)" AndAlso estado <> "(sin respuesta)" Then Exit Do
                                                                       If intento <= 2 Then Threading.Thread.Sleep(300)
                                                                   Loop While intento <= 2
                                                               End If
                                                               ' Results are keyed by Movimiento and UUID, so two
                                                               ' candidate rows that share a Movimiento but not a
                                                               ' UUID each read their own value when results are
                                                               ' crossed.
                                                               resultados(it(0) & "|" & it(1)) = estado
                                                               Threading.Interlocked.Increment(hechos)
                                                           End Sub)
                                                   End Sub)

            While Not tareabg.IsCompleted
                lblTotP4.Text = "Escaneando " & hechos & " / " & total & "   (" & hilos & " hilos)..."
                Application.DoEvents()
                Threading.Thread.Sleep(150)
            End While
            ' The task is already complete here. Wait rethrows any worker exception as an
            ' AggregateException, which the outer Catch reports.
            tareabg.Wait()

            '   Cruzar resultados contra el sistema y marcar lo que esté inconsistente.
            Dim diferencias As Integer = 0
            For Each r As DataGridViewRow In GridP4.Rows
                Dim rowv = TryCast(r.DataBoundItem, DataRowView)
                If rowv Is Nothing Then Continue For
                Dim satReal As String = ""
                ' A missing key leaves satReal as the empty string it was initialised with, which
                ' the first branch below treats as unverifiable.
                resultados.TryGetValue(rowv("Movimiento").ToString().Trim() & "|" & rowv("UUID").ToString().Trim(), satReal)
                Dim satSis As String = rowv("SatSistema").ToString().Trim().ToUpper()
                Dim sr As String = satReal.ToUpper()
                Dim resultado As String

                ' Verdict rules: an empty value or a worker marker is amber. The same state as the
                ' system, or an empty or (SIN ESTATUS) system value against VIGENTE, is green.
                ' Anything else is red and counted. For example, system Vigente against SAT
                ' Cancelado gives red with "DIFERENTE: sistema=Vigente / SAT=Cancelado".
                If sr = "" OrElse sr = "(SIN UUID)" OrElse sr = "(SIN RESPUESTA)" OrElse sr = "(ERROR)" Then
                    resultado = "No verificable: " & If(satReal = "", "(sin dato)", satReal)
                    r.Cells("Coincide").Style.BackColor = cAmbar
                ElseIf satSis = sr OrElse ((satSis = "" OrElse satSis = "(SIN ESTATUS)") AndAlso sr = "VIGENTE") Then
                    resultado = "Sí (" & satReal & ")"
                    r.Cells("Coincide").Style.BackColor = cVerde
                Else
                    resultado = "DIFERENTE: sistema=" & rowv("SatSistema").ToString().Trim() & " / SAT=" & satReal
                    r.Cells("Coincide").Style.BackColor = cRojo
                    r.Cells("SAT_Real").Style.BackColor = cRojo
                    diferencias += 1
                End If

                ' Writing through the row view fills the columns added in CargarP4, so the grid
                ' and any export show the SAT value and the verdict.
                rowv("SAT_Real") = satReal
                rowv("Coincide") = resultado
            Next

            Cursor = Cursors.Default
            lblTotP4.Text = "Escaneadas " & total & ".  Diferencias: " & diferencias & "."
            If diferencias > 0 Then
                MsgBox(diferencias & " factura(s) tienen un estatus distinto al del SAT. " _
                       & "Revisa la columna '¿Coincide?' (en rojo) y actualízalas desde facturación.", _
                       MsgBoxStyle.Exclamation, "Diferencias encontradas")
            Else
                MsgBox("Todas coinciden con el SAT.", MsgBoxStyle.Information, "Sin diferencias")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error ( Escanear SAT )")
        Finally
            ' Cleared here so that a failure mid-scan does not leave the form refusing new scans.
            _escaneando = False
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Opens the SAT status dialog for the current row, passing its identifying fields and the
    ''' system's SAT status. With no current row, it asks the user to pick one.
    ''' </summary>
    Private Sub ConsultaUnaP4()
        On Error GoTo Err_C
        If GridP4 Is Nothing OrElse GridP4.CurrentRow Is Nothing Then
            MsgBox("Selecciona una factura en la lista.", MsgBoxStyle.Information, "Verificar SAT")
            Exit Sub
        End If

        Dim rowv = TryCast(GridP4.CurrentRow.DataBoundItem, DataRowView)
        If rowv Is Nothing Then Exit Sub

        ' Each value is copied from the bound row as trimmed text; a missing column raises and
        ' goes to the handler below.
        Dim FSat As New frmAuditEstatusSAT()
        FSat.Movimiento = rowv("Movimiento").ToString().Trim()
        FSat.Empresa = rowv("Empresa").ToString().Trim()
        FSat.Cliente = rowv("Cliente").ToString().Trim()
        FSat.UUID = rowv("UUID").ToString().Trim()
        FSat.RfcEmisor = rowv("RFC_Emisor").ToString().Trim()
        FSat.RfcReceptor = rowv("RFC_Receptor").ToString().Trim()
        FSat.Total = rowv("Total").ToString().Trim()
        FSat.SatSistema = rowv("SatSistema").ToString().Trim()
        FSat.ShowDialog()
        Exit Sub
Err_C:
        Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Consultar SAT )")
    End Sub


    '===========================================================================
    '   PESTAÑA 5 — REP SOBRE FACTURA CANCELADA
    '
    '   Detecta pagos que siguen vigentes ante el SAT pero contra una factura
    '   ya cancelada.
    '===========================================================================
    Private tabP5 As TabPage
    ''' <summary>
    ''' Tab 5's controls are fields so BuscarP5 can disable its button and update its label while it
    ''' runs.
    ''' </summary>
    Private GridP5 As DataGridView
    Private lblTotP5 As Label
    Private BtnBuscarP5 As Button
    Private BtnExpP5 As Button
    ''' <summary>
    ''' Re-entry guard for BuscarP5, which pumps messages while it waits; the search button is also
    ''' disabled for the same span.
    ''' </summary>
    Private _buscandoP5 As Boolean = False

    ''' <summary>
    ''' Builds tab 5 in code, like tab 4: a top panel with the search and export buttons, legend and
    ''' total label, and a filling grid added before the panel so the panel docks on top.
    ''' </summary>
    Private Sub ConstruirTabREP()
        tabP5 = New TabPage("5. REP sobre Factura Cancelada") With {.UseVisualStyleBackColor = True, .Padding = New Padding(3)}
        Tabs.TabPages.Add(tabP5)

        Dim pnl As New Panel With {.Dock = DockStyle.Top, .Height = 46}

        BtnBuscarP5 = New Button With {.Text = "Buscar casos", .Location = New Point(8, 9), .Width = 120, .Height = 27}
        BtnExpP5 = New Button With {.Text = "Exportar", .Location = New Point(134, 9), .Width = 90, .Height = 27}
        AddHandler BtnBuscarP5.Click, Sub() BuscarP5()
        AddHandler BtnExpP5.Click, Sub() ExportaSiHay(GridP5)
        pnl.Controls.AddRange(New System.Windows.Forms.Control() {BtnBuscarP5, BtnExpP5})

        pnl.Controls.Add(New Label With {.Text = "Complementos de pago que siguen VIGENTES ante el SAT contra una factura CANCELADA.",
                                         .Location = New Point(240, 15), .AutoSize = True, .ForeColor = Color.FromArgb(90, 90, 90)})

        '   Total del caso, arriba de la leyenda; queda oculto hasta la primera búsqueda.
        lblTotP5 = New Label With {.Location = New Point(240, 0), .AutoSize = True, .Visible = False, _
                                   .Font = New Font("Segoe UI", 9.0!, FontStyle.Bold), .ForeColor = Color.FromArgb(31, 58, 95)}
        pnl.Controls.Add(lblTotP5)

        GridP5 = New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, _
                                        .AllowUserToAddRows = False, .RowHeadersVisible = False, _
                                        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None, _
                                        .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
        EstiloGrid(GridP5)
        AddHandler GridP5.CellDoubleClick, Sub() ConsultaUnaP5()
        tabP5.Controls.Add(GridP5)
        tabP5.Controls.Add(pnl)
    End Sub

    '   Lista los REP vigentes sobre facturas canceladas y, para cada uno, confirma
    '   contra el SAT el estatus tanto de la factura como del REP. Se queda con los
    '   casos que realmente lo son: factura cancelada y REP vigente, ambos confirmados.
    Private Sub BuscarP5()
        ' The flag, the disabled button and the wait cursor are all undone in Finally, whatever
        ' path the search takes.
        If _buscandoP5 Then Exit Sub
        _buscandoP5 = True
        BtnBuscarP5.Enabled = False
        lblTotP5.Visible = True
        Try
            Cursor = Cursors.WaitCursor
            lblTotP5.Text = "Buscando candidatos en la base..."
            ' Lets the label repaint before the long query blocks the UI thread.
            Application.DoEvents()

            Dim Cmd As New SqlCommand("CLI_SP_Audit_REPsobreFacturaCancelada", Conexiones.Glb_cnnServer())
            Cmd.CommandType = CommandType.StoredProcedure
            ' Allows ten minutes for this query, longer than the three minutes the other tabs use.
            Cmd.CommandTimeout = 600
            Cmd.Parameters.Add("@Grupo", SqlDbType.NVarChar, 50).Value = Trim(NetVariables.Glb_GrupoUsuario)
            Cmd.Parameters.Add("@Sucursal", SqlDbType.NVarChar, 25).Value = SucursalSel()
            ' The company is always sent empty, so this search is not filtered by company.
            Cmd.Parameters.Add("@Empresa", SqlDbType.NVarChar, 15).Value = ""

            Dim Dt As New DataTable()
            Dim Da As New SqlDataAdapter(Cmd)
            Da.Fill(Dt)

            ' Added before binding, as in tab 4; only the rows kept below receive values.
            Dt.Columns.Add("SatFactura", GetType(String))
            Dt.Columns.Add("MotivoSATReal", GetType(String))
            Dt.Columns.Add("SatREP", GetType(String))

            '   Sin candidatos no hay nada que preguntarle al SAT.
            If Dt.Rows.Count = 0 Then
                ' The empty table is still bound so the previous results are cleared. The Exit Sub
                ' below still runs the Finally block.
                GridP5.DataSource = Dt
                lblTotP5.Text = "Sin casos."
                MsgBox("No hay complementos de pago sobre facturas canceladas.", MsgBoxStyle.Information, "REP sobre factura cancelada")
                Exit Sub
            End If

            '   Cada UUID (factura y pago) se consulta una sola vez.
            Dim pendientes As New Dictionary(Of String, String())
            For Each r As DataRow In Dt.Rows
                Dim uuidFactura As String = Trim(r("UUID").ToString())
                Dim uuidPago As String = Trim(r("UuidPago").ToString())
                Dim rfcEmisor As String = Trim(r("RFC_Emisor").ToString())
                Dim rfcReceptor As String = Trim(r("RFC_Receptor").ToString())
                Dim total As String = "0"
                ' The invoice total is formatted with two decimals in invariant culture, so 1234.5
                ' becomes "1234.50"; a null total stays "0". The payment UUID is always queried
                ' with total "0". Both use the row's issuer and receiver RFC.
                If Not IsDBNull(r("TotalFactura")) Then total = CDec(r("TotalFactura")).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
                ' The first row that mentions a UUID decides the values it is queried with; later
                ' duplicates and empty UUIDs add nothing.
                If uuidFactura <> "" AndAlso Not pendientes.ContainsKey(uuidFactura) Then
                    pendientes.Add(uuidFactura, New String() {rfcEmisor, rfcReceptor, total})
                End If
                If uuidPago <> "" AndAlso Not pendientes.ContainsKey(uuidPago) Then
                    pendientes.Add(uuidPago, New String() {rfcEmisor, rfcReceptor, "0"})
                End If
            Next

            ' Concurrency is fixed at 6 on this tab. The limit is raised to 6 if it is lower and
            ' never lowered.
            Net.ServicePointManager.DefaultConnectionLimit = Math.Max(Net.ServicePointManager.DefaultConnectionLimit, 6)
            Try
                Net.ServicePointManager.SecurityProtocol = Net.ServicePointManager.SecurityProtocol Or Net.SecurityProtocolType.Tls12
            Catch
            End Try

            ' Keyed by UUID alone; each value holds the state and the cancellation status returned
            ' for it.
            Dim resultados As New Concurrent.ConcurrentDictionary(Of String, String())()
            Dim hechos As Integer = 0
            Dim totales As Integer = pendientes.Count

            Dim tarea = Threading.Tasks.Task.Run(Sub()
                                                     Threading.Tasks.Parallel.ForEach(pendientes,
                                                         New Threading.Tasks.ParallelOptions With {.MaxDegreeOfParallelism = 6},
                                                         Sub(kv)
                                                             Dim estado As String = ""
                                                             Dim motivo As String = ""
                                                             ' Same query string layout as in tab 4: UUID, issuer
                                                             ' RFC, receiver RFC, total.
                                                             Dim peticion As String = "id=" & kv.Key & "&re=" & kv.Value(0) & "&rr=" & kv.Value(1) & "&tt=" & kv.Value(2)
                                                             Dim intento As Integer = 0
                                                             '   Se reintenta solo ante un error o una respuesta vacía.
                                                             Do
                                                                 intento += 1
                                                                 Try
                                                                     Dim cSAT = SAT_WSDL.ConsultarEstatusCFDI(peticion)
                                                                     If cSAT Is Nothing Then
                                                                         estado = "(sin respuesta)"
                                                                     ElseIf Not Trim(cSAT.CodigoEstatus).ToUpper.StartsWith("S") Then
                                                                         estado = "(no verificable)"
                                                                         motivo = ""
                                                                     Else
                                                                         estado = Trim(cSAT.Estado)
                                                                         ' The cancellation status is kept only from a usable
                                                                         ' answer; for the invoice it is later shown as the
                                                                         ' SAT cancellation reason.
                                                                         motivo = Trim(cSAT.EstatusCancelacion)
                                                                         If estado = "" Then estado = "(sin respuesta)"
                                                                     End If
                                                                 Catch
                                                                     estado = "(error)"
                                                                 End Try
                                                                 If estado <> "(error)" AndAlso estado <> "(sin respuesta)" Then Exit Do
                                                                 ' Same bound as in tab 4: at most three attempts
                                                                 ' with 300 ms between them.
                                                                 If intento <= 2 Then Threading.Thread.Sleep(300)
                                                             Loop While intento <= 2
                                                             resultados(kv.Key) = New String() {estado, motivo}
                                                             Threading.Interlocked.Increment(hechos)
                                                         End Sub)
                                                 End Sub)
            ' Polls and repaints as in tab 4, but counts distinct UUIDs rather than rows.
            While Not tarea.IsCompleted
                lblTotP5.Text = "Consultando al SAT... " & hechos & " de " & totales
                Application.DoEvents()
                Threading.Thread.Sleep(150)
            End While
            ' Rethrows any worker failure into the Catch below.
            tarea.Wait()

            '   Solo se quedan los casos que realmente lo son: factura cancelada y REP
            '   vigente, ambos confirmados contra el SAT. Si alguna de las dos consultas
            '   no se pudo concluir, el caso se cae: mostrar un "no verificable" como
            '   si fuera un caso real confundiría más que ayudar.
            Dim noVerificables As Integer = 0
            Dim importeDeclarado As Decimal = 0
            Dim vivos As Integer = 0
            ' Walks backwards because rows are removed along the way; removing at i only shifts
            ' rows that were already visited.
            For i As Integer = Dt.Rows.Count - 1 To 0 Step -1
                Dim r As DataRow = Dt.Rows(i)
                Dim sFac As String() = Nothing
                Dim sRep As String() = Nothing
                ' A row with an empty UUID has no entry, so its state reads as empty. The else
                ' branch below then drops it without counting it as unverifiable.
                resultados.TryGetValue(Trim(r("UUID").ToString()), sFac)
                resultados.TryGetValue(Trim(r("UuidPago").ToString()), sRep)

                '   El motivo de cancelación se toma de la consulta de la factura.
                Dim satFac As String = If(sFac Is Nothing, "", sFac(0))
                Dim satREP As String = If(sRep Is Nothing, "", sRep(0))
                Dim motivo As String = If(sFac Is Nothing, "", sFac(1))

                ' Every worker marker starts with an opening parenthesis, so any marker on either
                ' side drops the row and counts it as unverifiable.
                If satFac.StartsWith("(") OrElse satREP.StartsWith("(") Then
                    noVerificables += 1
                    Dt.Rows.RemoveAt(i)
                    Continue For
                End If

                ' The comparison ignores case, and only invoice CANCELADO with payment VIGENTE
                ' survives. Kept rows fill the three added columns, add ImpDeclarado to the total
                ' when it is not null, and count toward vivos when AplicacionViva is SI. For
                ' example, kept rows declaring 100.00 and 250.50, one of them with SI, give 350.50
                ' and vivos 1.
                If satFac.ToUpper = "CANCELADO" AndAlso satREP.ToUpper = "VIGENTE" Then
                    r("SatFactura") = satFac
                    r("SatREP") = satREP
                    r("MotivoSATReal") = If(motivo = "", "(sin dato)", motivo)
                    If Not IsDBNull(r("ImpDeclarado")) Then importeDeclarado += CDec(r("ImpDeclarado"))
                    If Trim(r("AplicacionViva").ToString()).ToUpper = "SI" Then vivos += 1
                Else
                    Dt.Rows.RemoveAt(i)
                End If
            Next
            ' Commits the edits made to the kept rows so the table holds them as unchanged before
            ' binding.
            Dt.AcceptChanges()

            ' Bound after filtering, so the grid shows only confirmed cases.
            GridP5.DataSource = Dt
            FormateaP5()
            PintaP5()
            Dim totLinea As String = Dt.Rows.Count & " caso(s)   |   " & Format(importeDeclarado, "N2") _
                                     & " declarados al SAT   |   con el pago aún aplicado: " & vivos
            ' noVerificables counts rows, not distinct UUIDs. One unreachable invoice shared by three
            ' receipt rows adds three.
            If noVerificables > 0 Then totLinea &= "   |   " & noVerificables & " sin respuesta del SAT"
            lblTotP5.Text = totLinea

            ' Unverifiable rows are mentioned only when nothing survived, which tells the user the
            ' empty result may be incomplete.
            If Dt.Rows.Count = 0 Then
                MsgBox("No hay complementos de pago vigentes sobre facturas canceladas." & _
                       If(noVerificables > 0, vbCrLf & vbCrLf & noVerificables & " CFDI no pudieron confirmarse con el SAT; vuelve a intentar más tarde.", ""), _
                       MsgBoxStyle.Information, "REP sobre factura cancelada")
            Else
                MsgBox(Dt.Rows.Count & " complemento(s) de pago están VIGENTES ante el SAT contra una factura CANCELADA," & vbCrLf & _
                       "por " & Format(importeDeclarado, "N2") & " declarados al SAT." & vbCrLf & vbCrLf & _
                       "Cada uno debe cancelarse y volver a timbrarse contra la factura que sustituyó a la cancelada." & vbCrLf & _
                       "Los renglones en ámbar ya no tienen el pago aplicado, pero el CFDI sigue igual ante el SAT.", _
                       MsgBoxStyle.Exclamation, "REP sobre factura cancelada")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error ( Buscar REP sobre factura cancelada )")
        Finally
            ' Runs on success, on failure and on the early exit when there are no candidates, so
            ' the button always comes back.
            _buscandoP5 = False
            BtnBuscarP5.Enabled = True
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Captions, formats and column order for tab 5. The hidden columns stay bound because
    ''' ConsultaUnaP5 reads the UUID and RFCs from the row.
    ''' </summary>
    Private Sub FormateaP5()
        Encabeza(GridP5, "Empresa", "Empresa", 70)
        Encabeza(GridP5, "Sucursal", "Sucursal", 90)
        Encabeza(GridP5, "Factura", "Factura", 150)
        Encabeza(GridP5, "Fecha", "Fecha", 80, , True)
        Encabeza(GridP5, "Cliente", "Cliente", 210)
        Encabeza(GridP5, "TotalFactura", "Total factura", 95, True)
        Encabeza(GridP5, "EstatusSistema", "Estatus doc.", 85, , True)
        Encabeza(GridP5, "SatFactura", "SAT factura", 85, , True)
        Encabeza(GridP5, "MotivoSATReal", "Motivo cancelación (SAT)", 150)
        Encabeza(GridP5, "FechaSolicitud", "Solicitud cancelación", 120, , True)
        Encabeza(GridP5, "Pago", "REP (pago)", 150)
        Encabeza(GridP5, "TimbreREP", "Timbre del REP", 120, , True)
        Encabeza(GridP5, "SatREP", "SAT REP", 75, , True)
        Encabeza(GridP5, "TotalREP", "Total del REP", 95, True)
        Encabeza(GridP5, "ImpDeclarado", "Declarado al SAT", 110, True)
        Encabeza(GridP5, "FecAplicacion", "Fecha aplic.", 85, , True)
        Encabeza(GridP5, "ImporteAplicado", "Aplicado (sistema)", 110, True)
        Encabeza(GridP5, "AplicacionViva", "Pago aplicado", 85, , True)
        Encabeza(GridP5, "Usuario", "Usuario", 85)
        Encabeza(GridP5, "TimbradoTrasSolicitud", "Timbrado tras solicitud", 110, , True)

        If GridP5.Columns.Contains("Fecha") Then GridP5.Columns("Fecha").DefaultCellStyle.Format = "dd/MM/yyyy"
        If GridP5.Columns.Contains("FecAplicacion") Then GridP5.Columns("FecAplicacion").DefaultCellStyle.Format = "dd/MM/yyyy"
        If GridP5.Columns.Contains("TimbreREP") Then GridP5.Columns("TimbreREP").DefaultCellStyle.Format = "dd/MM/yyyy HH:mm"
        If GridP5.Columns.Contains("FechaSolicitud") Then GridP5.Columns("FechaSolicitud").DefaultCellStyle.Format = "dd/MM/yyyy HH:mm"
        For Each c As String In New String() {"TotalFactura", "TotalREP", "ImpDeclarado", "ImporteAplicado"}
            If GridP5.Columns.Contains(c) Then GridP5.Columns(c).DefaultCellStyle.Format = "N2"
        Next

        ' MotivoSAT and RelacionaXML are hidden too; the reason shown comes from MotivoSATReal,
        ' which is filled from the SAT answer.
        For Each c As String In New String() {"UUID", "UuidPago", "RFC_Emisor", "RFC_Receptor", "MotivoSAT", "RelacionaXML"}
            If GridP5.Columns.Contains(c) Then GridP5.Columns(c).Visible = False
        Next

        '   Los datos de la factura van agrupados a la izquierda y los del REP
        '   a la derecha.
        Dim orden = {"Empresa", "Sucursal", "Factura", "Fecha", "Cliente", "TotalFactura", _
                     "EstatusSistema", "SatFactura", "MotivoSATReal", "FechaSolicitud", _
                     "Pago", "TimbreREP", "SatREP", "TotalREP", "ImpDeclarado", "FecAplicacion", _
                     "ImporteAplicado", "AplicacionViva", "Usuario", "TimbradoTrasSolicitud"}
        ' Listed visible columns take display positions 0, 1, 2 and onward in list order. Each
        ' assignment shifts the others, so unlisted columns end up after them.
        Dim posicion As Integer = 0
        For Each c As String In orden
            If GridP5.Columns.Contains(c) AndAlso GridP5.Columns(c).Visible Then
                GridP5.Columns(c).DisplayIndex = posicion
                posicion += 1
            End If
        Next
    End Sub

    '   El renglón completo se pinta en rojo si el pago sigue aplicado y en
    '   ámbar si ya no lo está.
    Private Sub PintaP5()
        For Each r As DataGridViewRow In GridP5.Rows
            Dim rowv = TryCast(r.DataBoundItem, DataRowView)
            If rowv Is Nothing Then Continue For
            ' AplicacionViva is compared trimmed and upper-cased, so "si" also gives red; any
            ' other value, including empty, gives amber. These cell styles override the
            ' alternating colour set by EstiloGrid.
            Dim colorRen As Color = If(Trim(rowv("AplicacionViva").ToString()).ToUpper = "SI", cRojo, cAmbar)
            For Each cel As DataGridViewCell In r.Cells
                cel.Style.BackColor = colorRen
            Next
        Next
    End Sub

    ''' <summary>
    ''' Opens the SAT status dialog for the current row's invoice. Unlike tab 4, it does nothing
    ''' when there is no current row.
    ''' </summary>
    Private Sub ConsultaUnaP5()
        On Error GoTo Err_C
        If GridP5 Is Nothing OrElse GridP5.CurrentRow Is Nothing Then Exit Sub
        Dim rowv = TryCast(GridP5.CurrentRow.DataBoundItem, DataRowView)
        If rowv Is Nothing Then Exit Sub

        '   Se consulta la factura del caso (no el REP).
        Dim FSat As New frmAuditEstatusSAT()
        FSat.Movimiento = Trim(rowv("Factura").ToString())
        FSat.Empresa = Trim(rowv("Empresa").ToString())
        FSat.Cliente = Trim(rowv("Cliente").ToString())
        FSat.UUID = Trim(rowv("UUID").ToString())
        FSat.RfcEmisor = Trim(rowv("RFC_Emisor").ToString())
        FSat.RfcReceptor = Trim(rowv("RFC_Receptor").ToString())
        ' The total is passed in the same invariant two-decimal form used for the scan query, and
        ' it is left unset when null.
        If Not IsDBNull(rowv("TotalFactura")) Then FSat.Total = CDec(rowv("TotalFactura")).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
        ' The document status column is passed as the system value, because this tab's rows carry
        ' EstatusSistema rather than SatSistema.
        FSat.SatSistema = Trim(rowv("EstatusSistema").ToString())
        FSat.ShowDialog()
        Exit Sub
Err_C:
        Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Consultar SAT )")
    End Sub

End Class
