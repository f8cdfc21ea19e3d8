' Lists invoices with their delivery state in a grid, and lets the user act on selected rows, mark
' printed-document handovers, change the delivery type, export the grid and print a daily handover
' report. Load fills the combos, with iOpc holding off the branch-change refill until they are
' filled. RellenaGrid copies the filter controls into the s* fields, reads
' ALM_SP_Rpt_Facturas_Reparto row by row and colours each row by its state flags. Each action that
' writes through a stored procedure calls RellenaGrid afterwards, so the grid shows what was
' stored rather than what was clicked. The release path goes from the grid's ColSel ticks through
' CargaMovtos into dtMovimientos, which is then passed to CLI_SP_LiberarFacturaReparto.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class frmFacturasReparto

    Dim Cliente As String
    Dim NombreCliente As String
    ''' <summary>
    ''' Typed table that receives the report data; GeneraReporte clears it before each load, so rows
    ''' from an earlier run are not carried over.
    ''' </summary>
    Private dtRel_Doc_Fac_Alm1 As New dsAlmacen.dtRel_Doc_Fac_AlmDataTable
    Dim RowTemDetalle As DataRow
    ''' <summary>
    ''' One-column table of movement identifiers, created once in Load and refilled by CargaMovtos
    ''' each time a release is confirmed.
    ''' </summary>
    Dim dtMovimientos As DataTable
    ''' <summary>
    ''' 0 while Load fills the combos, 1 afterwards; the branch combo's SelectedIndexChanged handler
    ''' only refilters the salesperson and delivery lists when it is 1.
    ''' </summary>
    Dim iOpc As Integer

    ''' <summary>
    ''' Filter values last sent by RellenaGrid, where "" means no filter on that field;
    ''' GeneraReporte also overwrites sSucursal.
    ''' </summary>
    Dim sSucursal As String = ""
    Dim sCliente As String = ""
    Dim sVendedor As String = ""
    Dim sRepartidor As String = ""
    ''' <summary>
    ''' Strikeout font for delivered rows, created on first use and then shared by every such row.
    ''' </summary>
    Dim fntTachado As Font

    Private Sub FormateaGrid()
    End Sub

    Private Sub frmSaldosClientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        VOficina.btnMostrar(cmdRefrescar)
        FormateaGrid()
        ' Setting 0 before the branch combo is filled keeps its SelectedIndexChanged, which
        ' filling may raise, from refilling the two lists below; they are filled unfiltered right
        ' after.
        iOpc = 0
        pubRellenarCboSucursales(CboSucursalConsulta, False, Glb_TipoSucursales_Clientes)
        pubRellenarCboVendedores(CboVendedor, True, "", "")
        pubRellenarCboRepartidores(CboRepartidor, True, "")
        iOpc = 1

        ' Must exist before CargaMovtos runs, because that method only clears and adds rows.
        dtMovimientos = New DataTable
        dtMovimientos.Columns.Add("Movimiento", GetType(String))
    End Sub
    Private Sub frmSaldosClientes_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        ' Errors are ignored, so one failed height assignment does not stop the next; 40 and 30
        ' are fixed pixel offsets.
        On Error Resume Next
        SSTab.Height = Me.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - gpDown.Height - 30
    End Sub
    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click

        RellenaGrid()

    End Sub
    Private Sub RellenaGrid()
        ' Blank or whitespace-only text means no client filter; otherwise the text is passed as
        ' typed, untrimmed.
        If Len(Trim(txtCliente.Text)) = 0 Then
            sCliente = ""
        Else
            sCliente = txtCliente.Text
        End If


        If CboVendedor.SelectedValue = "0" Or CboVendedor.SelectedValue = "TODOS" Or CboVendedor.Text = "" Then
            sVendedor = ""
        Else
            sVendedor = CboVendedor.SelectedValue
        End If

        If CboRepartidor.SelectedValue = "0" Or CboRepartidor.SelectedValue = "TODOS" Or CboRepartidor.Text = "" Then
            sRepartidor = ""
        Else
            sRepartidor = CboRepartidor.SelectedValue
        End If

        sSucursal = SucursalConsulta()

        ' Each checkbox is sent as 1 or 0, except ChkFechas, which is passed as its Boolean. The
        ' range dates go through Pub_FechayHora_Str with modes 1 and 2, and dpFecha is split into
        ' year, month and day after a constant 1.
        Dim rstMovtos As SqlDataReader = ALM_SP_Rpt_Facturas_Reparto(sSucursal, sCliente, sVendedor, sRepartidor,
                                                                     Trim(txtOrden.Text), Trim(txtFactura.Text),
                                                                     IIf(chkTipoCliente.Checked = True, 1, 0),
                                                                     IIf(chkTipoReparto.Checked = True, 1, 0),
                                                                     IIf(chk_PorEntregar.Checked = True, 1, 0),
                                                                     IIf(chk_EnTransito.Checked = True, 1, 0),
                                                                     IIf(chk_Entregado.Checked = True, 1, 0),
                                                                     ChkFechas.Checked,
                                                                     Pub_FechayHora_Str(DpFechaIni.Value, 1), Pub_FechayHora_Str(DpFechaFin.Value, 2), IIf(chk_RptImp.Checked = True, 1, 0),
                                                                     1, dpFecha.Value.Year, dpFecha.Value.Month, dpFecha.Value.Day)

        Dim Registros As Integer = 0


        Me.Cursor = Cursors.WaitCursor

        ' Clearing first makes each refresh replace the grid rather than append to it.
        Grid.Rows.Clear()

        Dim sTipoEntrega As String = ""
        If rstMovtos.HasRows Then
            Do While rstMovtos.Read
                ' iTipoentrega 1 shows CLIENTE, 2 shows REPARTO, and any other value shows a blank
                ' type.
                If rstMovtos("iTipoentrega") = 1 Then
                    sTipoEntrega = "CLIENTE"
                ElseIf rstMovtos("iTipoentrega") = 2 Then
                    sTipoEntrega = "REPARTO"
                Else
                    sTipoEntrega = ""
                End If
                ' Values are placed by position, so their order must match the grid's column
                ' order. The total is formatted as currency with two decimals in the current
                ' culture.
                Grid.Rows.Add(False, sTipoEntrega,
                              rstMovtos("iAlmacen"),
                              rstMovtos("iReparto"),
                              rstMovtos("iCliente"),
                              Trim(rstMovtos("Id_Sucursal")),
                              Format(rstMovtos("Fecha"), "dd/MM/yyyy"),
                              Trim(rstMovtos("Movimiento")),
                              Trim(rstMovtos("Serie")),
                              Trim(rstMovtos("Folio")),
                              rstMovtos("iE_Fac_Alm"),
                              rstMovtos("iR_Fac_Alm"),
                              rstMovtos("iE_Alm_Fac"),
                              rstMovtos("iR_Alm_Fac"),
                              rstMovtos("OrdenReparto"), rstMovtos("Repartidor"),
                              rstMovtos("Id_Cliente"),
                              rstMovtos("Cliente"),
                              rstMovtos("Vendedor"),
                              FormatCurrency(rstMovtos("total"), 2))


                'entregado 
                If rstMovtos("iCliente") = True Then
                    ' The three state tests run in order and exclude one another: iCliente wins,
                    ' iReparto counts only without iCliente, and iAlmacen only without both. For
                    ' example iAlmacen=True, iReparto=True, iCliente=False gives the yellow and
                    ' Sienna style with a read-only ColSel. A row with no flag set keeps the
                    ' grid's default style.
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Honeydew
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkGreen

                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Honeydew
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkGreen
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Honeydew
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkGreen
                    ' The strikeout font takes the form font's name and size and is created once,
                    ' on the first delivered row, then shared.
                    If fntTachado Is Nothing Then fntTachado = New Font(Font.Name, Font.Size, FontStyle.Strikeout)
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.Font = fntTachado

                    ' Only rows delivered to the client become selectable, so they are the only
                    ' rows SelectAll ticks and the only ones a release can include.
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColSel").ReadOnly = False
                End If


                'Reparto
                If rstMovtos("iReparto") = True And rstMovtos("iCliente") = False Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Sienna

                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Sienna
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Sienna
                    ' Read-only so the user cannot tick an in-transit row by clicking it.
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColSel").ReadOnly = True
                End If

                'Por entregar
                If rstMovtos("iAlmacen") = True And rstMovtos("iCliente") = False And rstMovtos("iReparto") = False Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.SeaShell
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Crimson

                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.SeaShell
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Crimson
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.SeaShell
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Crimson
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColSel").ReadOnly = True

                End If

                ' Cell styles override the row style, so the type cell is coloured by type
                ' whatever the state. Any type other than 1, including the blank one, gets
                ' DarkOrange.
                If rstMovtos("iTipoentrega") = 1 Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipo").Style.BackColor = Color.SkyBlue
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipo").Style.ForeColor = Color.LemonChiffon
                Else
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipo").Style.BackColor = Color.DarkOrange
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipo").Style.ForeColor = Color.LemonChiffon
                End If
                ' The three flag columns always get a white background with their own state
                ' colour, whichever row colour was set above.
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColAlmacen").Style.BackColor = Color.White
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColAlmacen").Style.ForeColor = Color.Crimson

                Grid.Rows(Grid.Rows.Count - 1).Cells("ColReparto").Style.BackColor = Color.White
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColReparto").Style.ForeColor = Color.Sienna

                Grid.Rows(Grid.Rows.Count - 1).Cells("ColCliente").Style.BackColor = Color.White
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColCliente").Style.ForeColor = Color.DarkGreen

                Registros = Registros + 1
            Loop
        End If
        ' Closing the reader frees it before the next query, such as the refresh after a write.
        rstMovtos.Close()

        Me.Cursor = Cursors.Default

        ' The title carries the row count, for example "(12) Registros Encontrados".
        Me.Text = My.Application.Info.ProductName & " (" & Registros & ") " & "Registros Encontrados "

    End Sub

    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        Dim msj As String

        msj = "Deseas exportar la informacion mostrada en el Grid a Microsoft Excel"

        If MsgBox(msj, vbQuestion + vbYesNo, "Exportar a Excel") = vbYes Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Reset()
        Me.Close()
    End Sub
    Private Sub txtCliente_TextChanged(sender As Object, e As EventArgs) Handles txtCliente.TextChanged
        ' Any non-numeric entry wipes the whole field. The assignment raises TextChanged again,
        ' and the empty text then passes the test.
        If IsNumeric(txtCliente.Text) = False And Trim(txtCliente.Text) <> "" Then
            txtCliente.Text = ""
        End If
    End Sub
    Private Sub TxtCliente_GotFocus(sender As Object, e As EventArgs) Handles txtCliente.GotFocus
        pubResalta(txtCliente)
    End Sub
    Private Sub TxtCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCliente.KeyDown
        If IsNumeric(txtCliente.Text) = True Then
            If e.KeyCode = Keys.Enter And IsNumeric(txtCliente.Text) = True Then
                ' Enter pads a numeric ID to at least four digits, so "25" becomes "0025" while
                ' "12345" stays as it is. Focus then moves to the search button.
                txtCliente.Text = String.Format("{0:0000}", CInt(txtCliente.Text))
                BtnBuscarCliente.Focus()
            End If
        End If
    End Sub
    Private Sub TxtCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCliente.KeyPress
        ' Marking Enter as handled keeps it from reaching the text box as a character; KeyDown has
        ' already acted on it.
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
        End If
    End Sub
    Private Sub TxtCliente_LostFocus(sender As Object, e As EventArgs) Handles txtCliente.LostFocus
        ' Non-numeric text is cleared first. The lookup then always runs, so the name box follows
        ' whatever ID is left.
        If IsNumeric(txtCliente.Text) = False Then
            txtCliente.Text = ""
        End If

        CargaDatosCliente()

    End Sub
    Private Sub CargaDatosCliente()
        ' The returned array reports success in element 0 as "1" and carries the client name in
        ' element 1; the other arguments are fixed.
        Dim TablaDatosTemporales As Array = TraeDatosCliente(txtCliente.Text.Trim(), "MXN", "", 1, "", "")

        If TablaDatosTemporales(0).ToString().Trim() = "1" Then
            txtNombreCliente.Text = TablaDatosTemporales(1)
        Else
            txtNombreCliente.Text = ""
        End If
    End Sub
    Private Sub BtnBuscarCliente_Click(sender As Object, e As EventArgs) Handles BtnBuscarCliente.Click
        ' Errors from the dialog or the copy are ignored. frmSelCliente hands its result back
        ' through Glb_IdCliente and Glb_NombreCliente, and assigning the ID runs the numeric check
        ' in TextChanged.
        On Error Resume Next
        frmSelCliente.ShowDialog()
        txtCliente.Text = Glb_IdCliente
        txtNombreCliente.Text = Glb_NombreCliente
        cmdRefrescar.Focus()
    End Sub

    Private Sub chk_Entregado_CheckedChanged(sender As Object, e As EventArgs) Handles chk_EnTransito.CheckedChanged

    End Sub

    Private Sub ChkFechas_CheckedChanged(sender As Object, e As EventArgs) Handles ChkFechas.CheckedChanged
        ' Only enables the date pickers; RellenaGrid sends the ChkFechas value itself to the
        ' procedure.
        If ChkFechas.Checked = True Then
            gpFechas.Enabled = True
        Else
            gpFechas.Enabled = False
        End If
    End Sub

    Private Sub chkSelect_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelect.CheckedChanged
        SelectAll()
    End Sub

    Sub SelectAll()
        For Each Row As DataGridViewRow In Grid.Rows
            ' Assigning Value from code is not blocked by a cell's ReadOnly flag, so read-only
            ' rows (in-transit and pending) are skipped here.
            If Not Row.Cells("ColSel").ReadOnly Then Row.Cells("ColSel").Value = chkSelect.Checked
        Next
    End Sub

    Sub CargaMovtos()
        ' Rebuilt from scratch on each call, so only the rows ticked at this moment are released.
        dtMovimientos.Rows.Clear()
        For Each Row As DataGridViewRow In Grid.Rows
            RowTemDetalle = dtMovimientos.NewRow

            ' Rows start unticked (False), and only a ticked row adds its ColMovimiento value.
            If Row.Cells("ColSel").Value = True Then

                dtMovimientos.Rows.Add(Row.Cells("ColMovimiento").Value)
            End If
        Next


    End Sub
    Private Sub cmdLiberar_Click(sender As Object, e As EventArgs) Handles cmdLiberar.Click
        Dim Mensaje As String
        Dim strResultados(4) As String

        Mensaje = "Estas seguro de Liberar los movimientos seleccionados para su Cobranza ?"


        If MsgBox(Mensaje, vbOKCancel, "Entrega de Producto") <> vbOK Then Exit Sub

        Call CargaMovtos()

        ' With no ticked rows nothing is sent and no message is shown.
        If dtMovimientos.Rows.Count > 0 Then

            ' Element 0 is a status code: any nonzero value is reported as a failure, and zero
            ' reloads the grid so the released rows show their new state.
            strResultados = CLI_SP_LiberarFacturaReparto(dtMovimientos)

            If Val(strResultados(0)) <> 0 Then
                MsgBox("No fue posible modificar los registros, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "")
            Else
                RellenaGrid()
            End If

            Exit Sub

        End If

    End Sub

    ''' <summary>The branch picked in the consult combo, or "" when it shows all of them (TODOS,
    ''' TODAS or 0).</summary>
    Private Function SucursalConsulta() As String
        ' The test trims and upper-cases the text, so " todas " counts as all branches; a real
        ' branch is returned as typed, untrimmed.
        If Trim(UCase(CboSucursalConsulta.Text)) = "TODOS" Or Trim(UCase(CboSucursalConsulta.Text)) = "TODAS" Or Trim(UCase(CboSucursalConsulta.Text)) = "0" Then Return ""
        Return CboSucursalConsulta.Text
    End Function

    Private Sub CboSucursalConsulta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboSucursalConsulta.SelectedIndexChanged

        ' Skipped while Load is still filling the combos.
        If iOpc = 1 Then
            ' The lists are filtered by the branch just picked.
            Dim sSuc As String = SucursalConsulta()
            pubRellenarCboVendedores(CboVendedor, True, "", sSuc)
            pubRellenarCboRepartidores(CboRepartidor, True, sSuc)
        End If

    End Sub

    Private Sub Grid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellDoubleClick
        On Error GoTo L0

        ' Only double clicks on the type column act, and they act on the current row.
        If Grid.Rows.Count > 0 And Grid.Columns(e.ColumnIndex).Name.ToUpper = "COLTIPO" Then

            Dim Movimiento As String = Trim(Grid.CurrentRow.Cells("ColMovimiento").Value)
            Dim Entregado As Boolean = Grid.CurrentRow.Cells("ColCliente").Value
            Dim sTipo As String = Trim(Grid.CurrentRow.Cells("ColTipo").Value)

            ' A user without the permission needs a supervisor; the shared Supervisor value must
            ' come back "SI" for the edit to continue.
            If ChecaPermisoDeUsuario(Glb_Usuario, "TIPO_ENTREGA_FACTURA") = False Then
                frmSupervisor.txtPermisoAutorizacion.Text = "TIPO_ENTREGA_FACTURA"
                frmSupervisor.ShowDialog()
                If Supervisor <> "SI" Then
                    MsgBox("No Tienes Permiso de Realizar Esta Operacion (Editar Tipo Entrega Factura) ", MsgBoxStyle.Critical, "Permiso Denegado")
                    Grid.CurrentRow.Cells("ColCliente").Value = Entregado
                    Exit Sub
                End If
            End If
            ' Reset after each authorized edit so that one approval does not carry over to the
            ' next double click.
            Supervisor = "NO"

            frmSelTipoEntregaFactura.txtMovimientoFactura.Text = Trim(Grid.CurrentRow.Cells("ColMovimiento").Value)
            frmSelTipoEntregaFactura.txtSerieFactura.Text = Trim(Grid.CurrentRow.Cells("ColSerie").Value)
            frmSelTipoEntregaFactura.txtFolioFactura.Text = Trim(Grid.CurrentRow.Cells("ColFolio").Value)

            ' The dialog preselects the other delivery type and disables the current one. A
            ' CLIENTE row opens with REPARTO checked and the client option disabled, while any
            ' other row opens with the client option checked and REPARTO disabled.
            If (UCase(Trim(sTipo))) = "CLIENTE" Then
                frmSelTipoEntregaFactura.rbCliente.Checked = False
                frmSelTipoEntregaFactura.rbReparto.Checked = True
                frmSelTipoEntregaFactura.rbCliente.Enabled = False
            Else
                frmSelTipoEntregaFactura.rbCliente.Checked = True
                frmSelTipoEntregaFactura.rbReparto.Checked = False
                frmSelTipoEntregaFactura.rbReparto.Enabled = False
            End If
            frmSelTipoEntregaFactura.ShowDialog()

            ' The dialog sets the shared iActualizaGrid to 1 when the grid needs reloading.
            If iActualizaGrid = 1 Then RellenaGrid()

        End If

        Exit Sub

' Any runtime error in the handler ends here with its description.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al Editar el Registro ")

    End Sub

    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick
        On Error GoTo L0
        Dim Movimiento As String
        Dim Entregado As Boolean
        Dim Reparto As Boolean
        Dim E_AlmFac As Boolean
        Dim R_AlmFac As Boolean

        Dim sTipo As String

        If Grid.Rows.Count <= 0 Then Exit Sub

        Movimiento = Trim(Grid.CurrentRow.Cells("ColMovimiento").Value)
        ' Entregado takes the ColCliente flag, so it is True once the goods have reached the
        ' client.
        Entregado = Grid.CurrentRow.Cells("ColCliente").Value
        Reparto = Grid.CurrentRow.Cells("ColReparto").Value
        ' E_AlmFac reads the COL_E_FAC_ALM cell and R_AlmFac reads the COL_R_ALM_FAC cell; each
        ' click branch below tests the value read from its own column.
        E_AlmFac = Grid.CurrentRow.Cells("COL_E_FAC_ALM").Value
        R_AlmFac = Grid.CurrentRow.Cells("COL_R_ALM_FAC").Value
        sTipo = Trim(Grid.CurrentRow.Cells("ColTipo").Value)


        ' Handover mark: nothing happens if it is already set, and after confirmation it is
        ' refused once the row is in delivery or delivered to the client.
        If Grid.Columns(e.ColumnIndex).Name.ToUpper = "COL_E_FAC_ALM" Then
            Dim Leyenda As String

            If E_AlmFac = True Then Exit Sub
            Leyenda = "Se marcara el registro " + Movimiento + " como entregado el documento impreso al Almacenista, Deseas continuar ?"

            If MsgBox(Leyenda, vbOKCancel, "Entrega de Documento Impreso") = vbOK Then

                If Reparto = True Then
                    MsgBox("No es posible cambiar el estatus de entrega de documento impreso , una vez en Reparto la mercancia", MsgBoxStyle.Information, "Entrega de Documento Impreso")
                    Exit Sub
                End If

                If Entregado = True Then
                    MsgBox("No es posible cambiar el estatus de entrega de documento impreso, una vez Entregada la mercancia", MsgBoxStyle.Information, "Entrega de Documento Impreso")
                    Exit Sub
                End If

                ' The integers become strings, so the procedure receives {Movimiento, "1", "1"}.
                Dim Registro() As String = {Movimiento, 1, 1}
                Dim strResultados(4) As String

                strResultados = ALM_SP_Registra_Rel_Doc_Fact_Alm(Registro)

                If Val(strResultados(0)) <> 0 Then
                    MsgBox("No fue posible  Actualizar el registro, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "")
                Else
                    RellenaGrid()
                End If

            End If

        End If


        ' Receipt mark: it needs the goods delivered to the client and the row not in delivery,
        ' and nothing happens if it is already set.
        If Grid.Columns(e.ColumnIndex).Name.ToUpper = "COL_R_ALM_FAC" Then
            Dim Leyenda As String
            If R_AlmFac = True Then Exit Sub

            Leyenda = "Se marcara el registro " + Movimiento + " como recibido el documento impreso por el Facturista , Deseas continuar ?"

            If MsgBox(Leyenda, vbOKCancel, "Recepcion de Documento Impreso") = vbOK Then

                If Reparto = True Then
                    MsgBox("No es posible cambiar el estatus de entrega de documento impreso , una vez en Reparto la mercancia", MsgBoxStyle.Information, "Recepcion de Documento Impreso")
                    Exit Sub
                End If

                If Entregado = False Then
                    MsgBox("No es posible cambiar el estatus de recepcion de documento impreso, si aun no se entrega la mercancia al cliente", MsgBoxStyle.Information, "Recepcion de Documento Impreso")
                    Exit Sub
                End If

                Dim Registro() As String = {Movimiento, 1}
                ' ReDim Preserve grows the array to three elements and keeps the first two, giving
                ' {Movimiento, "1", "4"}, the same shape as the handover call.
                ReDim Preserve Registro(2)
                Registro(2) = 4

                Dim strResultados(4) As String

                strResultados = ALM_SP_Registra_Rel_Doc_Fact_Alm(Registro)

                If Val(strResultados(0)) <> 0 Then
                    MsgBox("No fue posible  Actualizar el registro, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "")
                Else
                    RellenaGrid()
                End If

            End If
        End If


        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al Editar el Registro")

    End Sub

    Private Sub CmdReporte_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub chk_RptImp_CheckedChanged(sender As Object, e As EventArgs) Handles chk_RptImp.CheckedChanged
        ' The same checkbox is also sent to the grid query as its last flag.
        If chk_RptImp.Checked = True Then
            gpRelDoc.Enabled = True
        Else
            gpRelDoc.Enabled = False
        End If
    End Sub

    Private Sub btn_ImpDocFacAlm_Click(sender As Object, e As EventArgs) Handles btn_ImpDocFacAlm.Click
        ' Without the checkbox ticked the button does nothing and shows no message.
        If chk_RptImp.Checked = True Then

            If MsgBox("Deseas Imprimir la Relacion de Entrega de Documentos del dia : " + Pub_Muestra_Fecha(dpFecha.Value, 0), vbYesNo + vbQuestion, "Generar Reporte") = vbYes Then
                GeneraReporte()

            End If
        End If
    End Sub

    Private Function GeneraReporte() As Boolean
        On Error GoTo L0

        ' Uses the same all-branches rule as the grid query.
        sSucursal = SucursalConsulta()

        dtRel_Doc_Fac_Alm1.Clear()
        dtRel_Doc_Fac_Alm1.Load(ALM_SP_Imprime_Rel_Doc_Fact_Alm(sSucursal, dpFecha.Value.Year, dpFecha.Value.Month, dpFecha.Value.Day))

        ' Leaving here returns False, the Boolean default, because no result has been assigned
        ' yet.
        If dtRel_Doc_Fac_Alm1.Rows.Count <= 0 Then
            MsgBox("No se encontro informacion para generar el reporte ", vbInformation, "Generar Reporte")
            Exit Function
        End If


        Dim frmR As FrmReporte = New FrmReporte
        ' The report file is found under GlbRutaAccesoReportes, then Glb_Modulo, with the file
        ' name built from Glb_Prefijo_Reporte.
        Dim _archivoRpt As String = "Rel_Doc_Fac_Alm_" + Glb_Prefijo_Reporte + ".rpt"

        Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, _archivoRpt))

        ' The formula takes a quoted string literal, so inner single quotes are doubled: a name
        ' A'B becomes 'A''B'.
        Reporte.DataDefinition.FormulaFields.Item("NomEmpresa").Text = "'" + Replace(Trim(GLb_NombreEmpresa), "'", "''") + "'"


        Reporte.SetDataSource(dtRel_Doc_Fac_Alm1)

        frmR.Visor.ReportSource = Reporte
        frmR.WindowState = FormWindowState.Maximized
        ' The viewer is shown without waiting, so the function returns True while the report stays
        ' open.
        frmR.Show()

        GeneraReporte = True
        Me.Cursor = Cursors.Default
        Exit Function

L0:
        ' Any failure while loading or binding restores the cursor, returns False and shows the
        ' error text.
        Me.Cursor = Cursors.Default
        GeneraReporte = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( GeneraReporte)")
    End Function
End Class
