' Windows Forms screen that queries invoices by branch, client, salesperson, invoice number, date
' range and status, and shows them in a colour-coded grid. On load it sets the start date to the
' first of the month and fills the branch and salesperson combos. The refresh button turns the
' controls into filter values, calls Conexiones.ALM_SP_Rpt_Facturas_Reparto_Transito and adds one
' grid row per reader record. The client box accepts only digits and looks up the client's name
' when it loses focus. Changing branch reloads the salesperson list, but only after loading has
' finished, which iOpc tracks.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient

Public Class FrmFacturasConArticulosTransito
    '*** REPORTE E CLIENTES QUE MUESTRA LAS FACTURAS QUE TIENEN MOVIMIENTOS "TASNITO" 

    Private Cliente As String
    Private NombreCliente As String
    Private dtRel_Doc_Fac_Alm1 As New dsAlmacen.dtRel_Doc_Fac_AlmDataTable
  
    Private RowTemDetalle As DataRow
 
    Private dtMovimientos As DataTable


    Dim iOpc As Integer 'VARIABLE PARA DETERMINAR SI SE VUELVE A CONSULTAR LA INFORMACION AL CAMBIAR UN COMBO


    Dim sSucursal As String = "" 'VARIABLE CON LA CUAL SE DETERMINARA LA SUCURSAL A CONSULTAR
    Dim sCliente As String = "" 'VARIABLE CON LA CUAL SE DETERMINARA EL CLIENTE A CONSULTAR
    Dim sVendedor As String = "" 'VARIABLE CON LA CUAL SE DETERMINARA EL VENDEDOR A CONSULTAR
    Private Sub FrmFacturasConArticulosTransito_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Al Cargar

        VOficina.btnMostrar(cmdRefrescar)

        'DEFINICION DE VARIABLES DE CONSULTA
        DpFechaIni.Value = New Date(Now.Year, Now.Month, 1) 'VALOR INICIAL
        ' The text of the first status entry becomes the status filter sent to the query on the
        ' first refresh.
        cmbEstatus.SelectedIndex = 0
        ' iOpc stays 0 while the combos are filled, so filling the branch combo does not trigger
        ' its SelectedIndexChanged vendor reload.
        iOpc = 0
        'LAS FECHAS FIN E INICIO ESTAN DEFINIDAS POR DEFAULT
        Conexiones.pubRellenarCboSucursales(CboSucursalConsulta, False, NetVariables.Glb_TipoSucursales_Clientes) 'CARGA DE COMBO DE SUCURSALES, CONSIDERANDO TODAS LAS SUCURSALES (EMPRESAS)
        ' The salesperson list is loaded first with an empty branch, meaning salespeople from all
        ' branches.
        Conexiones.pubRellenarCboVendedores(CboVendedor, True, "", "")

        ' From here on, every branch change reloads the salesperson list for that branch.
        iOpc = 1

        dtMovimientos = New DataTable
        dtMovimientos.Columns.Add("Movimiento", GetType(String))

    End Sub

    ''' <summary>
    ''' Keeps the tab control and grid sized to the form, and any error from these assignments is
    ''' ignored. For example, with a form height of 600 the tab becomes 560, and the grid gets 560
    ''' minus both frames minus 30.
    ''' </summary>
    Private Sub frmSaldosClientes_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        On Error Resume Next
        SSTab.Height = Me.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - gpDown.Height - 30
    End Sub

    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        'PROCESO DE REFRESCO DE GRID
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Each call rebuilds the grid from scratch, with one row per record. The form title then shows
    ''' how many rows were loaded.
    ''' </summary>
    Private Sub RellenaGrid()
        Dim Reader As SqlDataReader

        '*******************************************************
        '********************FILTROS DE CONSULTA****************
        '*******************************************************

        'AQUI SE DEFINE LOS PARAMETROS DE BUSQUEDA

        'if the length of cliente is cero then the cliente var  is ''
        If Len(Trim(txtCliente.Text)) = 0 Then sCliente = "" Else sCliente = txtCliente.Text

        If CboVendedor.SelectedValue = "0" Or CboVendedor.SelectedValue = "TODOS" Or CboVendedor.Text = "" Then sVendedor = "" Else sVendedor = CboVendedor.SelectedValue

        If CboVendedor.SelectedValue = "0" Or CboVendedor.SelectedValue = "TODOS" Or CboVendedor.Text = "" Then sVendedor = "" Else sVendedor = CboVendedor.SelectedValue

        ' The branch text is trimmed and upper-cased before the check, so " todas " also becomes
        ' an empty branch filter.
        If Trim(UCase(CboSucursalConsulta.Text)) = "TODOS" Or Trim(UCase(CboSucursalConsulta.Text)) = "TODAS" Or Trim(UCase(CboSucursalConsulta.Text)) = "0" Then
            sSucursal = ""

        Else
            sSucursal = CboSucursalConsulta.Text
        End If

        ' The two check boxes are passed as 1 or 0. Both dates go through Pub_FechayHora_Str with
        ' modes 1 and 2, and the status combo text is passed unchanged.
        Reader = Conexiones.ALM_SP_Rpt_Facturas_Reparto_Transito(sSucursal, sCliente, sVendedor, Trim(txtFactura.Text), IIf(chkTipoCliente.Checked = True, 1, 0), IIf(chkTipoReparto.Checked = True, 1, 0), Conexiones.Pub_FechayHora_Str(DpFechaIni.Value, 1), Conexiones.Pub_FechayHora_Str(DpFechaFin.Value, 2), cmbEstatus.Text)
        Dim iCont As Integer = 0
        Try

        Me.Cursor = Cursors.WaitCursor
        ' Old rows are removed so that results from an earlier refresh don't mix with the new
        ' ones.
        Grid.Rows.Clear()


        If Reader.HasRows Then
            Do While Reader.Read
                ' Values must be added in the grid's column order. Branch, movement, series and
                ' folio are trimmed, the date is shown as dd/MM/yyyy, and the total is shown as
                ' currency with two decimals.
                Grid.Rows.Add(Reader("Tipo entrega"), Reader("Estado"), Reader("Artículos tránsito"), Trim(Reader("Id_Sucursal")), Format(Reader("Fecha"), "dd/MM/yyyy"), Trim(Reader("Movimiento")), Trim(Reader("Serie")), Trim(Reader("Folio")), Reader("Id_Cliente"), Reader("Cliente"), Reader("Vendedor"), FormatCurrency(Reader("total"), 2))
                ' Delivered and partly delivered invoices are shown green and struck through,
                ' using the form's own font name and size.
                If (Reader("Estado") = "ENTREGADO" Or Reader("Estado") = "ENTREGADO-PARC") Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Honeydew
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkGreen
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Honeydew
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkGreen
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Honeydew
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkGreen

                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.Font = New Font(Font.Name, Font.Size, FontStyle.Strikeout)

                End If
                ' The statuses compared here (VIAJANDO, LIBERADO, PROGRAMADO, ACTUALIZAD) are
                ' exact string matches, and those rows are shown in yellow and sienna.
                If ((Reader("Estado") = "VIAJANDO" Or Reader("Estado") = "LIBERADO") Or Reader("Estado") = "PROGRAMADO") Or Reader("Estado") = "ACTUALIZAD" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Sienna
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Sienna
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Sienna
                End If
                ' Cancelled invoices are shown in crimson on a seashell background.
                If Reader("Estado") = "CANCELADA" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.SeaShell
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Crimson
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.SeaShell
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Crimson
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.SeaShell
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Crimson
                End If

                ' Only the ColTipo cell is coloured here. "CLIENTE" gets sky blue, and every other
                ' delivery type gets dark orange.
                If Reader("Tipo entrega") = "CLIENTE" Then
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColTipo").Style.BackColor = Color.SkyBlue
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColTipo").Style.ForeColor = Color.LemonChiffon

                Else
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColTipo").Style.BackColor = Color.DarkOrange
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColTipo").Style.ForeColor = Color.LemonChiffon

                End If


                iCont = iCont + 1

            Loop
        End If
        Finally
            ' The reader is closed even if adding or formatting a row throws.
            Reader.Close()
        End Try
        Me.Cursor = Cursors.Default
        ' With 12 records, the title becomes the product name followed by " (12) Registros
        ' Encontrados ".
        Me.Text = My.Application.Info.ProductName + " (" & iCont & ") Registros Encontrados "
    End Sub

    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        ' The export runs only if the user answers Yes.
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton1, "Exportar a Excel") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Conexiones.Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default

        End If
    End Sub
    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Reset()
        Me.Close()
    End Sub

    Private Sub txtCliente_TextChanged(sender As Object, e As EventArgs) Handles txtCliente.TextChanged
        ' This check runs on every text change, so a single non-digit character wipes the whole
        ' entry. Blank or whitespace-only text is left as it is.
        If Not IsNumeric(txtCliente.Text) And Trim(txtCliente.Text) <> "" Then 'NO ES NUMERICO
            txtCliente.Text = ""
        End If
    End Sub
    Private Sub TxtCliente_GotFocus(sender As Object, e As EventArgs) Handles txtCliente.GotFocus
        Conexiones.pubResalta(txtCliente)
    End Sub

    Private Sub TxtCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCliente.KeyDown
        If IsNumeric(txtCliente.Text) Then
            If (e.KeyCode = Keys.Enter) And IsNumeric(txtCliente.Text) Then
                ' Enter pads the number to at least four digits, so "25" becomes "0025" and
                ' "12345" stays unchanged. Moving focus to the search button then fires LostFocus,
                ' which loads the name.
                txtCliente.Text = String.Format("{0:0000}", CInt(txtCliente.Text))
                BtnBuscarCliente.Focus()
            End If
        End If

    End Sub


    Private Sub TxtCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCliente.KeyPress
        ' Marks the Enter character as handled, so it is not processed as text input after KeyDown
        ' has formatted the value.
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TxtCliente_LostFocus(sender As Object, e As EventArgs) Handles txtCliente.LostFocus
        ' Non-numeric text is cleared, but the lookup still runs, so an empty box gets its name
        ' from whatever TraeDatosCliente returns for an empty id.
        If Not IsNumeric(txtCliente.Text) Then
            txtCliente.Text = ""
        End If

        CargaDatosCliente()

    End Sub
    Private Sub CargaDatosCliente()
        'CARGARA LOS DATOS DEL CLIENTE SEGUN SU NUMERO
        Dim vDatosCte As Array = Conexiones.TraeDatosCliente(txtCliente.Text.Trim(), "MXN", "", 1, "", "")

        ' Element 0 equal to "1" means the client was found, and element 1 then holds the name.
        ' Any other result clears the name.
        If vDatosCte(0).ToString().Trim() = "1" Then
            txtNombreCliente.Text = vDatosCte(1)
        Else
            txtNombreCliente.Text = ""
        End If

    End Sub
    Private Sub BtnBuscarCliente_Click(sender As Object, e As EventArgs) Handles BtnBuscarCliente.Click
        'ABRE PANTALLA PARA BUSCAR CLIENTE A MODIFICAR SUS DATOS
        On Error Resume Next

        frmSelCliente.ShowDialog()
        ' Id and name are read from the global variables frmSelCliente leaves behind, whether or
        ' not the user picked a client.
        txtCliente.Text = NetVariables.Glb_IdCliente
        txtNombreCliente.Text = NetVariables.Glb_NombreCliente
        cmdRefrescar.Focus()

    End Sub

    Private Sub CboSucursalConsulta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboSucursalConsulta.SelectedIndexChanged
        If iOpc = 1 Then
            Dim sSuc As String = Trim(UCase(CboSucursalConsulta.Text))
            Conexiones.pubRellenarCboVendedores(CboVendedor, True, "", IIf(sSuc = "TODOS" Or sSuc = "TODAS" Or sSuc = "0", "", CboSucursalConsulta.Text))
        End If
    End Sub

End Class
