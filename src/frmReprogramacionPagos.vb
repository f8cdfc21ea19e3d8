''' <summary>
''' Lists customer documents filtered by branch, customer, currency, cutoff date and day-range
''' bucket, colors each row by its bucket, and lets the user record a collection follow-up or a new
''' payment date for one document. RellenaGrid fills Grid from a stored-procedure reader. The nine
''' rbOpt buttons do two jobs: their Tag sets the range filter iOptDV, and their colors, copied into
''' radios by cambiaColores, paint the rows, so cambiaColores must run before RellenaGrid. Clicking
''' a FechaPago cell loads that document into the detail tab, and ReprogramarPago sends the edit and
''' reloads the history. Tab changes pass only when iSelectTab was set to 1 just before.
''' </summary>
Public Class frmReprogramacionPagos
    Dim CodCliente As String    'Cliente
    Dim Contacto As Integer
    Dim AccionContactos As Integer
    ''' <summary>
    ''' One-shot flag read by SStab_Selecting: code sets it to 1 right before each SelectTab call,
    ''' and the handler clears it once the change is allowed, so clicks on the tab headers
    ''' themselves are cancelled.
    ''' </summary>
    Dim iSelectTab As Integer 'Control de Cambio de Tab
    ''' <summary>
    ''' Tag of the checked range radio button, sent as the range filter to the listing procedure; it
    ''' stays 0 until a button is checked.
    ''' </summary>
    Dim iOptDV As Integer
    ''' <summary>
    ''' Nine slots, 0 to 8, indexed by the IdRango column of each result row, so a row's bucket
    ''' number picks the colors of the matching radio button.
    ''' </summary>
    Dim radios(8) As RadioButton

    ''' <summary>
    ''' Looks columns up by name, so renaming a grid column in the designer without updating these
    ''' strings throws when the form loads.
    ''' </summary>
    Private Sub FormateaGrid()
        Grid.Columns("Fecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("FechaVence").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("FechaEntrega").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("FechaUltAccion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("Accion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("DV").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("nReps").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("Total").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("Saldo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("Total").DefaultCellStyle.BackColor = Color.LightYellow
        Grid.Columns("Saldo").DefaultCellStyle.BackColor = Color.LightSalmon
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' Action text sent as pEncabezado(11) by ReprogramarPago; starts as "GESTIONADA" at load and
    ''' is switched between "GESTIONADA" and "REPROGRAMADA" by MostrarFechaReprogramción.
    ''' </summary>
    Dim sAccion As String
    ''' <summary>
    ''' The order matters: cambiaColores(1) fills radios before any query can color rows, and
    ''' setting cboEstatusDocto.SelectedIndex raises its SelectedIndexChanged handler, which
    ''' repaints the buttons for the first status item.
    ''' </summary>
    Private Sub frmReprogramacionPagos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AccionClientes = NetEnum.AccionFormulario.Ninguno 'Variable de Control de Operaciones de Catalogos
        FormateaGrid()
        pubRellenarCboSucursales(CboSucursalConsulta, True, Glb_TipoSucursales_Clientes)
        pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        CboMoneda.SelectedValue = "MXN"
        cambiaColores(1)

        cboEstatusDocto.SelectedIndex = 0
        ' The permission check only decides visibility here, but ReprogramarPago later reads that
        ' visibility to choose between sending 1/0 or -1 for the incobrable flag.
        If ChecaPermisoDeUsuario(Glb_Usuario, "MARCAR_INCOBRABLES") Then
            chk_MarcarIncobrable.Visible = True
        Else
            chk_MarcarIncobrable.Visible = False
        End If
        sAccion = "GESTIONADA"

        ' KeyPress on cboResponsable is routed to NoEscribir, attached at runtime rather than
        ' through a Handles clause.
        AddHandler cboResponsable.KeyPress, AddressOf NoEscribir
    End Sub

    ''' <summary>
    ''' An iOpt of 1 gives the overdue palette, shading from pale yellow to dark red; any other
    ''' value gives the upcoming palette, from pale yellow to green. Tags 0 to 8 are the same in
    ''' both branches, only colors change, and rows already in Grid keep their old colors until the
    ''' next refresh.
    ''' </summary>
    Public Sub cambiaColores(ByVal iOpt As Integer)
        'Coloca los colores de acuerdo al estatus del documento

        If iOpt = 1 Then
            'Documento Vencido
            rbOpt0.Tag = 0
            rbOpt0.BackColor = Color.FromArgb(255, 255, 204)
            rbOpt0.ForeColor = Color.Black

            rbOpt1.Tag = 1
            rbOpt1.BackColor = Color.FromArgb(255, 245, 179)
            rbOpt1.ForeColor = Color.Black

            rbOpt2.Tag = 2
            rbOpt2.BackColor = Color.FromArgb(255, 235, 153)
            rbOpt2.ForeColor = Color.Black

            rbOpt3.Tag = 3
            rbOpt3.BackColor = Color.FromArgb(255, 215, 128)
            rbOpt3.ForeColor = Color.Black

            rbOpt4.Tag = 4
            rbOpt4.BackColor = Color.FromArgb(255, 190, 102)
            rbOpt4.ForeColor = Color.Black

            rbOpt5.Tag = 5
            rbOpt5.BackColor = Color.FromArgb(255, 160, 77)
            ' In the overdue palette text turns white from bucket 5 on, where the backgrounds get
            ' dark; in the upcoming palette only bucket 8 has white text.
            rbOpt5.ForeColor = Color.White

            rbOpt6.Tag = 6
            rbOpt6.BackColor = Color.FromArgb(255, 128, 51)
            rbOpt6.ForeColor = Color.White

            rbOpt7.Tag = 7
            rbOpt7.BackColor = Color.FromArgb(255, 89, 40)
            rbOpt7.ForeColor = Color.White

            rbOpt8.Tag = 8
            rbOpt8.BackColor = Color.FromArgb(204, 0, 0)
            rbOpt8.ForeColor = Color.White
        Else
            'Documento por Vencer
            rbOpt0.Tag = 0
            rbOpt0.BackColor = Color.FromArgb(255, 255, 204)
            rbOpt0.ForeColor = Color.Black

            rbOpt1.Tag = 1
            rbOpt1.BackColor = Color.FromArgb(240, 255, 190)
            rbOpt1.ForeColor = Color.Black

            rbOpt2.Tag = 2
            rbOpt2.BackColor = Color.FromArgb(220, 255, 170)
            rbOpt2.ForeColor = Color.Black

            rbOpt3.Tag = 3
            rbOpt3.BackColor = Color.FromArgb(200, 255, 150)
            rbOpt3.ForeColor = Color.Black

            rbOpt4.Tag = 4
            rbOpt4.BackColor = Color.FromArgb(180, 255, 130)
            rbOpt4.ForeColor = Color.Black

            rbOpt5.Tag = 5
            rbOpt5.BackColor = Color.FromArgb(150, 255, 110)
            rbOpt5.ForeColor = Color.Black

            rbOpt6.Tag = 6
            rbOpt6.BackColor = Color.FromArgb(120, 255, 90)
            rbOpt6.ForeColor = Color.Black

            rbOpt7.Tag = 7
            rbOpt7.BackColor = Color.FromArgb(90, 255, 70)
            rbOpt7.ForeColor = Color.Black

            rbOpt8.Tag = 8
            rbOpt8.BackColor = Color.FromArgb(60, 200, 60)
            rbOpt8.ForeColor = Color.White

        End If
        ' Filled after the colors are set, so radios(n) is the button whose Tag is n and
        ' RellenaGrid can index it directly with IdRango.
        radios(0) = rbOpt0
        radios(1) = rbOpt1
        radios(2) = rbOpt2
        radios(3) = rbOpt3
        radios(4) = rbOpt4
        radios(5) = rbOpt5
        radios(6) = rbOpt6
        radios(7) = rbOpt7
        radios(8) = rbOpt8

    End Sub

    Private Sub frmReprogramacionPagos_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        ' Resize errors are ignored. Heights come from the form height minus fixed margins: a
        ' 600-pixel form with a 150-pixel FrameConsultas gives SStab 580 and Grid 580 - 150 - 40 =
        ' 390.
        On Error Resume Next
        SStab.Height = Me.Height - 20
        Grid.Height = SStab.Height - FrameConsultas.Height - 40
        GridHistorial.Height = SStab.Height - FrmDatos.Height - 40

    End Sub

#Region "Control de Botones"

    Private Sub ActivaAcciones()
        cmdRefrescar.Enabled = True 'Consultar
    End Sub

    Private Sub ActivaOpciones()

    End Sub

    Private Sub DesActivaAcciones()

        cmdRefrescar.Enabled = False 'Consultar

    End Sub

    Private Sub DesActivaOpciones()
    End Sub

    ''' <summary>
    ''' Clears the detail tab; the previous payment date picker cannot be empty, so it is set to a
    ''' fixed early date, converted from text with the current culture.
    ''' </summary>
    Private Sub Reset()
        AccionContactos = 0
        Contacto = 0

        TxtIdCliente.Clear()
        txtFechaDocto.Clear()
        TxtNombreCliente.Clear()
        txtComentarios.Clear()
        DtpPagoAnt.Value = "01/01/1990"
        txtSaldocto.Clear()
        txtTotal.Clear()

        txtSaldocto.Clear()
        txtTipoDocto.Clear()
        txtDocumento.Clear()
        txtCveDocumento.Clear()

    End Sub

    Public Sub ActivaAccionesCreditos()


    End Sub

    Public Sub DesactivaAccionesCreditos()

    End Sub

    ''' <summary>
    ''' Turns each filter checkbox into a 0/1 flag, sends blank branch or customer when those
    ''' filters are unset, and adds one grid row per result, summing the balance as it goes.
    ''' </summary>
    Private Sub RellenaGrid()
        'Muestra en la cuandricula de documentos autrizados desde la opcion de pagos
        Dim rFacturas As SqlClient.SqlDataReader
        Dim cTotalSaldo As Double = 0
        Dim iFacturasPendientes As Integer = 0
        Dim iGestionados As Integer = 0
        Dim iReprogramados As Integer = 0
        Dim iIncobrables As Integer = 0
        Dim sSucursal As String = ""
        Dim cliente As String = ""

        On Error GoTo MErr
        If Chk_Pendientes.Checked Then
            iFacturasPendientes = 1
        End If
        If Chk_Gestionados.Checked Then
            iGestionados = 1
        End If
        If Chk_Reprogramados.Checked Then
            iReprogramados = 1
        End If
        ' A branch value of 0 leaves the branch empty; otherwise the combo's displayed text, not
        ' its value, is sent.
        If Not CboSucursalConsulta.SelectedValue = 0 Then
            sSucursal = Trim(CboSucursalConsulta.Text)
        End If

        If Len(Trim(TxtClienteConsulta.Text)) = 0 Then
            cliente = ""
        Else
            cliente = TxtClienteConsulta.Text
        End If

        If Chk_Incobrables.Checked Then
            iIncobrables = 1
        End If

        ' The cutoff date is formatted as yyyy/MM/dd with zero padding, and the status filter is
        ' the combo text.
        rFacturas = CLI_SPR_MostrarReprogramacionPagos(sSucursal, cliente, UCase(Trim(CboMoneda.SelectedValue)), Format(DpFechaI.Value, "yyyy/MM/dd"),
                                                       iFacturasPendientes, iGestionados, iReprogramados, iIncobrables, iOptDV, Trim(cboEstatusDocto.Text))
        Dim i As Integer = 0
        ' Cleared before reading so refreshes never pile rows on top of earlier results.
        Grid.Rows.Clear()
        Me.Cursor = Cursors.WaitCursor
        If rFacturas.HasRows Then
            Do While rFacturas.Read
                ' Values must be in the same order as the grid columns; Total and Saldo are stored
                ' as currency-formatted text, not numbers.
                Grid.Rows.Add(Trim(rFacturas.Item("Id_Sucursal")), Trim(rFacturas.Item("Id_Cliente")), Trim(rFacturas.Item("Nombre")), Trim(rFacturas.Item("Estatus")), Trim(rFacturas.Item("Documento")),
                              Trim(rFacturas.Item("Fecha")), Trim(rFacturas.Item("FechaVence")), Trim(rFacturas.Item("FechaEntrega")), Trim(rFacturas.Item("FechaPago")), Trim(rFacturas.Item("Accion")),
                              Trim(rFacturas.Item("FechaUltAccion")), Trim(rFacturas.Item("DV")), Trim(rFacturas.Item("DC")), Trim(rFacturas.Item("EstatusDocto")), Trim(rFacturas.Item("EstatusDias")),
                              Trim(rFacturas.Item("Responsable")), Trim(rFacturas.Item("nReps")), Trim(rFacturas.Item("nGestiones")), FormatCurrency(rFacturas.Item("Total")), FormatCurrency(rFacturas.Item("Saldo")),
                              Trim(rFacturas.Item("Observ")), Trim(rFacturas.Item("Cve_Documento")))
                ' Sums the raw Saldo from the reader, not the formatted cell text: rows with
                ' 100.50 and 200 give 300.50 in lblSaldoTotal.
                cTotalSaldo = cTotalSaldo + rFacturas.Item("Saldo")
                ' The first four cells plus EstatusDocto and EstatusDias take the bucket's back
                ' and fore colors, looked up through IdRango in radios.
                Grid.Rows(Grid.Rows.Count - 1).Cells(0).Style.BackColor = radios(rFacturas.Item("IdRango")).BackColor
                Grid.Rows(Grid.Rows.Count - 1).Cells(1).Style.BackColor = radios(rFacturas.Item("IdRango")).BackColor
                Grid.Rows(Grid.Rows.Count - 1).Cells(2).Style.BackColor = radios(rFacturas.Item("IdRango")).BackColor
                Grid.Rows(Grid.Rows.Count - 1).Cells(3).Style.BackColor = radios(rFacturas.Item("IdRango")).BackColor

                Grid.Rows(Grid.Rows.Count - 1).Cells("EstatusDocto").Style.BackColor = radios(rFacturas.Item("IdRango")).BackColor
                Grid.Rows(Grid.Rows.Count - 1).Cells("EstatusDias").Style.BackColor = radios(rFacturas.Item("IdRango")).BackColor

                Grid.Rows(Grid.Rows.Count - 1).Cells(0).Style.ForeColor = radios(rFacturas.Item("IdRango")).ForeColor
                Grid.Rows(Grid.Rows.Count - 1).Cells(1).Style.ForeColor = radios(rFacturas.Item("IdRango")).ForeColor
                Grid.Rows(Grid.Rows.Count - 1).Cells(2).Style.ForeColor = radios(rFacturas.Item("IdRango")).ForeColor
                Grid.Rows(Grid.Rows.Count - 1).Cells(3).Style.ForeColor = radios(rFacturas.Item("IdRango")).ForeColor

                Grid.Rows(Grid.Rows.Count - 1).Cells("EstatusDocto").Style.ForeColor = radios(rFacturas.Item("IdRango")).ForeColor
                Grid.Rows(Grid.Rows.Count - 1).Cells("EstatusDias").Style.ForeColor = radios(rFacturas.Item("IdRango")).ForeColor

                ' The DV cell is yellow whatever the bucket.
                Grid.Rows(Grid.Rows.Count - 1).Cells("DV").Style.BackColor = Color.Yellow
                i = i + 1
            Loop
        End If

        ' i counts rows added, so it shows 0 when the reader returns nothing.
        lblNumRegistro.Text = i
        lblSaldoTotal.Text = FormatCurrency(cTotalSaldo)
        Me.Cursor = Cursors.Default
        Me.Text = My.Application.Info.ProductName & " (" & i & ") Registros Encontrados "
        rFacturas.Close()
        rFacturas = Nothing
        Exit Sub
' Closes the reader if it was opened and restores the cursor; rows added before the error stay in
' Grid and the totals labels keep their previous values.
MErr:
        If Not rFacturas Is Nothing Then rFacturas.Close()
        rFacturas = Nothing
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, , "Error ( RellenaGrid )")
    End Sub


    Private Sub cmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        'Refresca la cuadricula de los documentos vencidos
        RellenaGrid()
    End Sub

#End Region

    Private Sub cmdCancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' For AccionClientes 1 to 7 the user is told the action was cancelled and the data frame
        ' is hidden; every case then clears the fields and returns to the index tab through
        ' ResetTABS.
        Select Case AccionClientes
            Case 1, 2, 3, 4, 5, 6, 7
                MsgBox("Accion Cancelada", MsgBoxStyle.Exclamation, "Cancelar")
                FrmDatos.Visible = False
        End Select
        Reset()
        ActivaAcciones()
        DesActivaOpciones()


        AccionClientes = NetEnum.AccionFormulario.Ninguno
        ResetTABS()
        Me.Text = My.Application.Info.ProductName & " Catalogo de Clientes "
    End Sub


    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub TxtClienteConsulta_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtClienteConsulta.GotFocus
        ' Selects the whole text on focus so typing replaces the previous customer code.
        TxtClienteConsulta.SelectionStart = 0
        TxtClienteConsulta.SelectionLength = Len(TxtClienteConsulta.Text)
    End Sub

    Private Sub TxtClienteConsulta_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtClienteConsulta.LostFocus

        ' When leaving the field with a code, the name is read from Glb_NombreCliente right after
        ' the lookup call; any error is ignored.
        On Error Resume Next
        If TxtClienteConsulta.Text.Trim.Length > 0 Then
            CLI_SP_TraerDatosxCliente(Trim(TxtClienteConsulta.Text))
            txtNombreClienteConsulta.Text = Glb_NombreCliente
        End If
    End Sub


#Region "ContrOles de Tabulaciones"

    ''' <summary>
    ''' Both branches set iSelectTab before SelectTab so SStab_Selecting lets the change through;
    ''' other AccionClientes values leave the current tab.
    ''' </summary>
    Public Sub ResetTABS()
        If AccionClientes = 1 Or AccionClientes = 2 Or AccionClientes = 3 Or AccionClientes = 4 Then
            iSelectTab = 1
            SStab.SelectTab(TabIndice)
        ElseIf AccionClientes = NetEnum.AccionFormulario.Ninguno Then
            iSelectTab = 1
            SStab.SelectTab(TabIndice)
        End If
    End Sub


#End Region


    Private Sub BtnExporta_a_Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExporta_a_Excel.Click
        Dim iResp As Integer
        iResp = MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel")
        ' The export runs only when the user answers Yes.
        If iResp = vbYes Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub


    ''' <summary>
    ''' Checks that a contact exists and is chosen, packs the detail fields into the string array
    ''' pEncabezado, and passes it to CLI_SPR_Actualizar_ReprogramacionPagos; a zero third result
    ''' counts as success.
    ''' </summary>
    Public Function ReprogramarPago() As Boolean
        On Error GoTo MErr
        ' An empty contact list stops here, since cboContacto is filled per customer when the
        ' document is loaded from the grid.
        If cboContacto.Items.Count <= 0 Then
            MsgBox("El campo Contacto del Cliente es obligatorio." & vbCrLf &
                   "Si no se despliega alguno, favor de registrarlo en la pantalla" & vbCrLf & "de catálogo de clientes, columna 'Contactos'.", MsgBoxStyle.Exclamation, "Información incompleta")
            Exit Function
        End If

        Dim pEncabezado(25) As String
        pEncabezado(0) = Glb_Id_Empresa.Trim
        pEncabezado(1) = txtCveDocumento.Text
        pEncabezado(2) = TxtIdCliente.Text
        ' Month and day are not zero-padded: month 3, day 5 gives year/3/5.
        pEncabezado(3) = DtpPagoAnt.Value.Year & "/" & DtpPagoAnt.Value.Month & "/" & DtpPagoAnt.Value.Day 'Fecha de Pago Actual
        pEncabezado(4) = DtpPago.Value.Year & "/" & DtpPago.Value.Month & "/" & DtpPago.Value.Day 'Fechad e Pago que se esta capturando
        pEncabezado(5) = txtComentarios.Text
        ' Sent as the currency-formatted text that Grid_Click put in the box.
        pEncabezado(6) = txtSaldocto.Text
        pEncabezado(7) = Trim(cboResponsable.Text)
        ' 1 when checked, 0 when unchecked, and -1 when the box is hidden because the user lacks
        ' the MARCAR_INCOBRABLES permission.
        If chk_MarcarIncobrable.Visible Then
            If chk_MarcarIncobrable.Checked Then
                pEncabezado(8) = 1
            Else
                pEncabezado(8) = 0
            End If
        Else
            pEncabezado(8) = -1
        End If
        ' The contact id must be non-empty; both the id and the displayed contact text are sent.
        If Len(Trim(cboContacto.SelectedValue)) = 0 Then
            MsgBox("Debes especificar el Contacto del Cliente .", MsgBoxStyle.Exclamation, "Información incompleta")
            Exit Function
        Else
            pEncabezado(9) = Trim(cboContacto.SelectedValue)
            pEncabezado(10) = Trim(cboContacto.Text)
        End If
        pEncabezado(11) = Trim(sAccion)

        Dim strResultados(4) As String
        strResultados = CLI_SPR_Actualizar_ReprogramacionPagos(pEncabezado)
        ' Val of the third returned string is compared with 0; Val also turns empty or non-numeric
        ' text into 0.
        If Val(strResultados(2)) = 0 Then
            MsgBox("La " & Trim(txtTipoDocto.Text) & " - " & Trim(txtDocumento.Text) & "   ha sido Reprogramada Correctamente", MsgBoxStyle.Information, "Reprogramacion de Pagos")
            Me.Cursor = Cursors.Default
            ' The history is reloaded so the new entry appears, and only the comments are cleared,
            ' keeping the document loaded for another entry.
            RellenaGridHistorial()
            txtComentarios.Clear()
            Exit Function

        Else
            MsgBox("La cotizacion no pudo registrarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "Pedido De Cotizacion")
            Exit Function
        End If


' Any runtime error in the method lands here and is shown with its number.
MErr:
        ReprogramarPago = False
        MsgBox(Err.Number & " " & Err.Description, MsgBoxStyle.Critical, "Error al Reprogramar Documento")
    End Function

    Private Sub BtnBuscaProv_Click(sender As Object, e As EventArgs) Handles BtnBuscaProv.Click
        ' After the selection dialog closes the chosen customer is read from Glb_IdCliente and
        ' Glb_NombreCliente; errors are ignored.
        On Error Resume Next
        frmSelCliente.ShowDialog()
        TxtClienteConsulta.Text = Glb_IdCliente
        txtNombreClienteConsulta.Text = Glb_NombreCliente
        cmdRefrescar.Focus()
    End Sub

    Private Sub SStab_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles SStab.Selecting

        ' Lets exactly one tab change through after iSelectTab is set, then clears the flag so the
        ' next change is cancelled.
        If iSelectTab = 1 Then
            e.Cancel = False
            iSelectTab = 0
        Else
            e.Cancel = True
        End If

    End Sub

    Private Sub btnCtaBancaria_Click(sender As Object, e As EventArgs)
        'Muestra el catalogo de ctas bancarias Activas del cliente seleccionado
        If iAccion = 2 Then 'Selecina
            FrmSelCliCtasBancarias.ShowDialog()
        End If
    End Sub

    Private Sub Grid_Click(sender As Object, e As EventArgs) Handles Grid.Click
        Dim dFechaAux As Date
        Dim sAccion As String

        If Grid.Rows.Count < 1 Then Exit Sub
        ' Only clicks in the FechaPago column load a document; clicks in other cells do nothing.
        If Grid.Columns(Grid.CurrentCell.ColumnIndex).Name = "FechaPago" And Grid.Rows.Count >= 1 Then
            'Carga los datos para reprogramar fecha de pago 

            TxtIdCliente.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Id_Cliente").Value
            TxtNombreCliente.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Nombre").Value
            txtFechaDocto.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Fecha").Value
            txtSaldocto.Text = FormatCurrency(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Saldo").Value)
            txtTotal.Text = FormatCurrency(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Total").Value)
            txtDocumento.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Documento").Value
            txtCveDocumento.Text = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("CveDocumento").Value

            ' The row's last action decides which action radio button starts checked; changing
            ' rbtnGestionCta raises its handler, which updates the form-level sAccion and the
            ' button caption.
            sAccion = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Accion").Value
            ' The FechaPago cell text is converted to Date here, so a blank or unreadable value
            ' raises an error that this method does not catch.
            dFechaAux = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("FechaPago").Value
            DtpPagoAnt.Value = dFechaAux
            ' Set just before SelectTab(TabGeneral) so SStab_Selecting allows the switch.
            iSelectTab = 1

            If sAccion = "REPROGRAMADA" Then
                rbtnGestionCta.Checked = False
                rbtnReprogramación.Checked = True
            Else
                rbtnGestionCta.Checked = True
                rbtnReprogramación.Checked = False
            End If
            cboResponsable.SelectedIndex = 0
            SStab.SelectTab(TabGeneral)

            ' Contacts are loaded for this customer; ReprogramarPago refuses to run while this
            ' list is empty.
            pubRellenarCboContactosxCliente(cboContacto, TxtIdCliente.Text)
            'traer el historial del documento
            RellenaGridHistorial()
        End If

    End Sub

    ''' <summary>
    ''' Clears the detail fields, queries again so the edits show in the list, and returns to the
    ''' index tab.
    ''' </summary>
    Private Sub CmdRegresar_Click(sender As Object, e As EventArgs) Handles CmdRegresar.Click
        Reset()
        RellenaGrid() 'REfresca el grid
        iSelectTab = 1
        SStab.SelectTab(TabIndice)
    End Sub

    Private Sub cmdAgregaaArt_Click(sender As Object, e As EventArgs) Handles cmdAgregaaArt.Click
        ReprogramarPago()
    End Sub
    ''' <summary>
    ''' Reads the history rows of the loaded document by Cve_Documento, with dates turned into
    ''' day/month/year text by style 103 and a null contact turned into an empty string.
    ''' </summary>
    Private Sub RellenaGridHistorial()
        'Rellena el grid con el historial de las reprogramaciones o gestion de cuentas
        Dim sql As String
        On Error GoTo MErr
        sql = "select CONVERT(varchar, H.FechaAnt, 103) as FechaAnt,CONVERT(varchar, H.FechaNva, 103) as FechaNva,Comentarios,saldo,responsable,Coalesce(contacto,'')contacto,fum,id_usuario "
        sql = sql & " from CliHisReprogramacion H "
        sql = sql & " Where H.Cve_Documento = @CveDocumento"

        Dim cmd As SqlClient.SqlCommand
        ' Runs on the shared Glb_cnnServer connection, which must already be open, and binds the
        ' key as a parameter.
        cmd = New SqlClient.SqlCommand(sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@CveDocumento", Trim(txtCveDocumento.Text))

        Dim dr As SqlClient.SqlDataReader
        dr = cmd.ExecuteReader
        Me.Cursor = Cursors.WaitCursor
        GridHistorial.Rows.Clear()
        If dr.HasRows Then
            Do While dr.Read
                GridHistorial.Rows.Add(dr.Item("FechaAnt"), dr.Item("FechaNva"), Trim(dr.Item("Comentarios")), FormatCurrency(dr.Item("Saldo")), Trim(dr.Item("responsable")), Trim(dr.Item("contacto")), dr.Item("Fum"), Trim(dr.Item("Id_Usuario")))
            Loop
        End If
        Me.Cursor = Cursors.Default
        dr.Close()
        dr = Nothing
        Exit Sub
MErr:
        If Not dr Is Nothing Then dr.Close()
        dr = Nothing
        Me.Cursor = Cursors.Default
        ' Same cleanup as RellenaGrid: close the reader if open, restore the cursor, show the
        ' error.
        MsgBox(Err.Description, , "Error ( RellenaGrid )")
    End Sub

    Private Sub CmdSalir_Click_1(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

    Private Sub RadioButton_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbOpt0.CheckedChanged, rbOpt1.CheckedChanged, rbOpt2.CheckedChanged, rbOpt3.CheckedChanged, rbOpt4.CheckedChanged, rbOpt5.CheckedChanged,
        rbOpt6.CheckedChanged, rbOpt7.CheckedChanged, rbOpt8.CheckedChanged
        ' Each radio group change fires twice, for the button losing and the one gaining the
        ' check; only the checked one updates iOptDV.
        Dim radio As RadioButton = DirectCast(sender, RadioButton)
        If radio.Checked Then
            iOptDV = radio.Tag
        End If
    End Sub

    Private Sub cboEstatusDocto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboEstatusDocto.SelectedIndexChanged
        ' "VENCIDO" selects the overdue palette and enables the incobrable and reprogrammed
        ' filters; any other status uses the upcoming palette and disables them. Both paths
        ' uncheck them, so hidden filters go out as 0.
        If UCase(Trim(cboEstatusDocto.Text)) = "VENCIDO" Then
            cambiaColores(1)
            Chk_Incobrables.Enabled = True
            Chk_Reprogramados.Enabled = True
            Chk_Incobrables.Checked = False
            Chk_Reprogramados.Checked = False
        Else
            cambiaColores(2)
            Chk_Incobrables.Enabled = False
            Chk_Reprogramados.Enabled = False
            Chk_Incobrables.Checked = False
            Chk_Reprogramados.Checked = False
        End If
    End Sub

    Private Sub rbtnGestionCta_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnGestionCta.CheckedChanged
        MostrarFechaReprogramción()
    End Sub
    ''' <summary>
    ''' Shows the new-date picker only when reprogramming; sAccion and the action button caption
    ''' follow the same choice.
    ''' </summary>
    Public Sub MostrarFechaReprogramción()
        If rbtnGestionCta.Checked Then
            Label20.Visible = False
            DtpPago.Visible = False
            sAccion = "GESTIONADA"
            cmdAgregaaArt.Text = "GESTIONAR"
        Else
            Label20.Visible = True
            DtpPago.Visible = True
            sAccion = "REPROGRAMADA"
            cmdAgregaaArt.Text = "REPROGRAMAR"
        End If
    End Sub

    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub
End Class
