' Runs a collection-projection screen: it lists client balances, opens one client's documents and
' records projected payments through stored procedures. EstableceSql picks one of two queries from
' AccionProyeccion. Value 1 reads live invoices from cli_edocta; any other value totals a saved
' movement (sMovimiento) per client from CLI_ProyCobdet. RellenaGrid loads that result into
' GridDet. RellenaGridDoctos loads the documents of the client in TxtIdCliente into GridHistorial.
' Tab changes go through a one-shot flag, iSelectTab, which SStab_Selecting consumes, so code must
' set it to 1 right before each SelectTab call.
Imports ThoughtWorks.QRCode.Codec
Imports System.Drawing
Imports System.Drawing.Imaging
Partial Public Class frmProyeccionCob
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the two columns to dtDetalleProyeccion. The Load handler calls it once; calling it
    ''' again on the same table would fail, because DataTable rejects duplicate column names.
    ''' </summary>
    Public Sub CrearDtDetalleArticulos()
        'Encabezado

        dtDetalleProyeccion.Columns.Add("Cve_Documento", GetType(String))
        dtDetalleProyeccion.Columns.Add("FechaCompromiso", GetType(DateTime))
    End Sub


    ''' <summary>
    ''' Columns are looked up by name, so each name here must match a column defined on the grid or
    ''' the lookup fails. Money columns are right-aligned, and the DV and Rep counts are centered.
    ''' </summary>
    Private Sub FormateaGrid()
        GridHistorial.Columns("DV").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridHistorial.Columns("Rep").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridHistorial.Columns("TotalDoc").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridHistorial.Columns("SaldoDoc").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridHistorial.Columns("ProyectadoDoc").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridGral.Columns("ColSaldoTotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridGral.Columns("ColSaldoProyectado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridDet.Columns("Proyectado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridDet.Columns("Total").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridDet.Columns("Saldo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        GridDet.Columns("Total").DefaultCellStyle.BackColor = Color.LightYellow
        GridDet.Columns("Saldo").DefaultCellStyle.BackColor = Color.LightSalmon

        GridDet.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
        GridGral.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
    End Sub

    Private Sub frmProyeccionCob_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Action permissions are evaluated only when the trimmed profile, compared in upper case,
        ' equals INCLUYENTE; other profiles keep the buttons as designed.
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If
        AccionClientes = NetEnum.AccionFormulario.Ninguno

        ' Grid formatting and the detail table are set up before any data can be loaded into them.
        FormateaGrid()
        CrearDtDetalleArticulos()

        ' Both branch lists are filled from the same branch type; only the consultation list
        ' passes True as the second argument.
        pubRellenarCboSucursales(CboSucursal, False, Glb_TipoSucursales_Clientes)
        pubRellenarCboSucursales(CboSucursalConsulta, True, Glb_TipoSucursales_Clientes)

        ' The consultation period starts with no month and the current year.
        CboMesConsulta.Text = ""
        CboEjercicioConsulta.Text = Now.Year

    End Sub

    Private Sub frmReprogramacionPagos_SizeChanged(sender As System.Object, e As System.EventArgs) Handles Me.SizeChanged
        ' Any failing assignment is skipped, so a resize never stops the form. Heights cascade
        ' from the form: for a 600-pixel form the tab control gets 580, and GridDet gets 580 minus
        ' FrameConsultas' height minus 40.
        On Error Resume Next
        SStab.Height = Me.Height - 20
        GridDet.Height = SStab.Height - FrameConsultas.Height - 40
        GridHistorial.Height = SStab.Height - FrmDatos.Height - 40

    End Sub

    Private Sub ActivaAcciones()

    End Sub

    Private Sub ActivaOpciones()

    End Sub

    Private Sub DesActivaAcciones()

    End Sub

    Private Sub DesActivaOpciones()

    End Sub

    ''' <summary>
    ''' Clears the client fields and the detail grid and zeroes the summary labels, so an earlier
    ''' client's figures never stay on screen.
    ''' </summary>
    Private Sub Reset()
        TxtIdCliente.Clear()
        TxtNombreCliente.Clear()
        txtComentarios.Clear()
        txtCveDocumento.Clear()

        lblPorProyectar.Text = FormatCurrency(0, 2)

        GridDet.Rows.Clear()

        lblNumRegistro.Text = FormatCurrency(0, 2)
        lblSaldoTotal.Text = FormatCurrency(0, 2)
        Label23.Text = FormatCurrency(0, 2)
        ' The month is written as two digits, so March shows as 03.
        CboMes.Text = Format(Now.Date.Month, "00")
        CboEjercicio.Text = Now.Year

    End Sub

    Public Sub ActivaAccionesCreditos()

    End Sub

    Public Sub DesactivaAccionesCreditos()

    End Sub

    ''' <summary>
    ''' Builds the SQL text for GridDet. Both branches return Id_Cliente, Nombre, Total, SaldoDocto
    ''' and SaldoProyectado, which is all RellenaGrid reads.
    ''' </summary>
    Private Function EstableceSql() As String
        Dim tsql As String = ""

        If AccionProyeccion = 1 Then
            ' New projection: each open invoice with its reprogramming count (reps), its latest
            ' reprogramming comment ('' when there is none) and DV, the days from due date to
            ' today. SaldoProyectado is a constant 0, so nothing starts as projected.
            tsql = tsql & " select e.id_empresa,e.cve_documento,e.id_sucursal,e.id_vendedor,c.tipo ,c.id_cliente,c.Nombre,  "
            tsql = tsql & " CONVERT(varchar, e.Fecha, 103) as Fecha , e.TipoDoc as TipoDocumento,e.SerieFiscal + '-' + convert(nvarchar(15),e.Numero) as Documento, CONVERT(varchar, e.FechaVence, 103) as FechaVence, CONVERT(varchar, e.FechaPago, 103) as FechaPago, e.Total, e.SaldoDocto,0 as SaldoProyectado, "
            tsql = tsql & " (SELECT COUNT(*) FROM CliHisReprogramacion WHERE cve_documento =e.cve_documento and id_cliente=e.id_cliente ) as reps,"
            tsql = tsql & " Coalesce((SELECT top 1 comentarios FROM CliHisReprogramacion WHERE cve_documento =e.cve_documento and id_cliente=e.id_cliente Order by FechaNva desc),'') as Observaciones,"
            tsql = tsql & " datediff(day,E.FechaVence,GETDATE()) as DV "
            tsql = tsql & " From cli_edocta E inner join clientes C "
            tsql = tsql & " on e.Id_Cliente = c.Id_Cliente and e.id_empresa=c.id_empresa "
            tsql = tsql & " Where  e.CveTipoDocto  IN ('FACTURA','REFACTURA')"
            tsql = tsql & " and e.fechapago <= @FechaCaptura"
            ' Documents whose balance is 1 or less are excluded.
            tsql = tsql & " and e.saldodocto > 1"
            tsql = tsql & " and e.id_empresa = @IdEmpresa"

            ' The branch filter is added only when a branch is selected. RellenaGrid binds
            ' @IdSucursal either way, and an unused parameter is simply ignored.
            If CboSucursal.SelectedValue <> 0 Then
                tsql = tsql & " and e.id_sucursal= @IdSucursal"
            End If
            tsql = tsql & " order by e.id_cliente"
        Else
            ' Any other action: the saved movement is totalled per client and sorted by largest
            ' balance first.
            tsql = tsql & " Select  D.Id_Cliente, D.Nombre, "
            tsql = tsql & " SUM(D.total) As Total, "
            tsql = tsql & " SUM(D.SaldoDocto) As SaldoDocto, "
            tsql = tsql & " SUM(D.SaldoProyectado) As SaldoProyectado "
            tsql = tsql & " From CLI_ProyCobdet D  "
            tsql = tsql & " Where D.Movimiento = @Movimiento"
            tsql = tsql & " group by D.Id_Cliente, D.Nombre"
            tsql = tsql & " order by SaldoDocto desc "
        End If
        Return tsql
    End Function

    ''' <summary>
    ''' Runs the query from EstableceSql and rebuilds GridDet, adding each row's balance and
    ''' projected amount into running totals for the summary labels.
    ''' </summary>
    Private Sub RellenaGrid()
        On Error GoTo L0

        Dim cmd As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Dim SqlStr As String
        Dim iNumRegs As Integer
        Dim dSaldo As Double = 0
        Dim dSaldoProyectado As Double = 0

        SqlStr = EstableceSql()

        cmd = New SqlClient.SqlCommand(SqlStr, Glb_cnnServer)
        ' The capture date is sent as text ending at 23:59:59, so a document paid at any hour of
        ' the chosen day still passes the <= comparison.
        cmd.Parameters.AddWithValue("@FechaCaptura", Format(DpFechaCaptura.Value, "yyyy/MM/dd") & " 23:59:59")
        cmd.Parameters.AddWithValue("@IdEmpresa", Trim(Glb_Id_Empresa))
        cmd.Parameters.AddWithValue("@IdSucursal", Trim(CboSucursal.Text))
        cmd.Parameters.AddWithValue("@Movimiento", Trim(sMovimiento))
        dr = cmd.ExecuteReader
        iNumRegs = 0

        Me.Cursor = Cursors.WaitCursor

        GridDet.Rows.Clear()

        ' With no rows the grid stays empty and every total shows zero.
        If dr.HasRows Then
            While dr.Read
                GridDet.Rows.Add(Trim(dr("Id_Cliente")), Trim(dr("Nombre")), FormatCurrency(dr("Total"), -1), FormatCurrency(dr("SaldoDocto"), -1), FormatCurrency(dr("SaldoProyectado"), -1))

                dSaldo = dSaldo + dr("SaldoDocto")
                dSaldoProyectado = dSaldoProyectado + dr("SaldoProyectado")

                GridDet.Rows(GridDet.Rows.Count - 1).Cells("Saldo").Style.BackColor = Color.MistyRose
                GridDet.Rows(GridDet.Rows.Count - 1).Cells("Proyectado").Style.BackColor = Color.Honeydew
                GridDet.Rows(GridDet.Rows.Count - 1).Cells("Saldo").Style.ForeColor = Color.Maroon
                GridDet.Rows(GridDet.Rows.Count - 1).Cells("Proyectado").Style.ForeColor = Color.DarkGreen
                iNumRegs = iNumRegs + 1
            End While
        End If

        lblNumRegistro.Text = iNumRegs
        lblSaldoTotal.Text = FormatCurrency(dSaldo, -1)
        Label23.Text = FormatCurrency(dSaldoProyectado, -1)
        Me.Cursor = Cursors.Default
        ' A blank yellow row is added after the data, so GridDet holds one row more than iNumRegs;
        ' anything that counts grid rows includes it.
        GridDet.Rows.Add("", "", "", "", "")
        GridDet.Rows(GridDet.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow
        Me.Text = My.Application.Info.ProductName & " (" & iNumRegs & ") Registros Encontrados "
        dr.Close()
        dr = Nothing
        Exit Sub
' Error path: closes the reader if it was opened, restores the cursor and shows the error. Rows
' already added stay in the grid.
L0:
        If dr IsNot Nothing Then dr.Close()
        dr = Nothing
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
    End Sub
    ''' <summary>
    ''' Lists one client's documents in a saved movement. The left join keeps detail rows that have
    ''' no cli_edocta match; their TipoDocumento and Documento then come back null.
    ''' </summary>
    Private Function EstableceSqlDoctos() As String
        Dim tsql As String = ""

        tsql = tsql & " select D.Fecha,E.CveTipoDocto TipoDocumento,D.FechaVence,D.DV,d.FechaPago, e.SerieFiscal + '-' + convert(nvarchar(15),e.Numero) as Documento,  "
        tsql = tsql & " D.Reps, D.Total,d.SaldoDocto,D.SaldoProyectado,D.Fechacompromiso,D.Observaciones,D.Verificado,D.Cve_Documento "
        tsql = tsql & " From CLI_ProyCobdet D"
        tsql = tsql & " Left Join Cli_edocta E on E.Cve_Documento=D.Cve_Documento "
        tsql = tsql & " Where D.Movimiento = @Movimiento"
        tsql = tsql & " And D.Id_Cliente = @IdCliente"

        Return tsql

    End Function

    ''' <summary>
    ''' Fills GridHistorial for the client in TxtIdCliente and derives the amount still to project.
    ''' Its last step sets whether the grid can be edited, based on AccionProyeccion.
    ''' </summary>
    Private Sub RellenaGridDoctos()
        On Error GoTo L0

        Dim cmd As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Dim SqlStr As String
        Dim iNumRegs As Integer
        Dim dSaldo As Double = 0
        Dim dSaldoProyectado As Double = 0
        Dim bVerificado As Boolean
        SqlStr = EstableceSqlDoctos()

        cmd = New SqlClient.SqlCommand(SqlStr, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Movimiento", Trim(sMovimiento))
        cmd.Parameters.AddWithValue("@IdCliente", Trim(TxtIdCliente.Text))
        dr = cmd.ExecuteReader
        iNumRegs = 0

        Me.Cursor = Cursors.WaitCursor

        GridHistorial.Rows.Clear()

        If dr.HasRows Then
            While dr.Read

                ' The Verificado value is turned into a plain Boolean for the checkbox column.
                If dr("Verificado") = True Then
                    bVerificado = True
                Else
                    bVerificado = False
                End If

                ' TipoDocumento and Documento go through ToString, so a null from the left join
                ' shows as empty text instead of failing.
                GridHistorial.Rows.Add(bVerificado, Format(dr("Fecha"), "dd/MM/yyyy"), Trim(dr("TipoDocumento").ToString()), Trim(dr("Documento").ToString()), Format(dr("FechaVence"), "dd/MM/yyyy"), Trim(dr("DV")), Format(dr("FechaPago"), "dd/MM/yyyy"), Trim(dr("Reps")), FormatCurrency(dr("Total"), -1), FormatCurrency(dr("SaldoDocto"), -1), FormatCurrency(dr("SaldoProyectado"), -1), Format(dr("FechaCompromiso"), "dd/MM/yyyy"), Trim(dr("Observaciones")), Trim(dr("Cve_Documento")))

                dSaldo = dSaldo + dr("SaldoDocto")
                dSaldoProyectado = dSaldoProyectado + dr("SaldoProyectado")

                ' Negative DV is coloured steel blue; zero or positive is sienna. With DV counted
                ' from due date to today, as EstableceSql does, -5 means due in five days, and 0
                ' (due today) already counts as sienna.
                If dr("DV") < 0 Then
                    GridHistorial.Rows(GridHistorial.Rows.Count - 1).Cells("TipoDocto").Style.BackColor = Color.SteelBlue
                    GridHistorial.Rows(GridHistorial.Rows.Count - 1).Cells("Documento").Style.BackColor = Color.SteelBlue
                    GridHistorial.Rows(GridHistorial.Rows.Count - 1).Cells("DV").Style.BackColor = Color.SteelBlue
                    GridHistorial.Rows(GridHistorial.Rows.Count - 1).Cells("TipoDocto").Style.ForeColor = Color.White
                    GridHistorial.Rows(GridHistorial.Rows.Count - 1).Cells("Documento").Style.ForeColor = Color.White
                    GridHistorial.Rows(GridHistorial.Rows.Count - 1).Cells("DV").Style.ForeColor = Color.White
                Else
                    GridHistorial.Rows(GridHistorial.Rows.Count - 1).Cells("TipoDocto").Style.BackColor = Color.Sienna
                    GridHistorial.Rows(GridHistorial.Rows.Count - 1).Cells("Documento").Style.BackColor = Color.Sienna
                    GridHistorial.Rows(GridHistorial.Rows.Count - 1).Cells("DV").Style.BackColor = Color.Sienna
                    GridHistorial.Rows(GridHistorial.Rows.Count - 1).Cells("TipoDocto").Style.ForeColor = Color.White
                    GridHistorial.Rows(GridHistorial.Rows.Count - 1).Cells("Documento").Style.ForeColor = Color.White
                    GridHistorial.Rows(GridHistorial.Rows.Count - 1).Cells("DV").Style.ForeColor = Color.White
                End If

                GridHistorial.Rows(GridHistorial.Rows.Count - 1).Cells("SaldoDoc").Style.BackColor = Color.MistyRose
                GridHistorial.Rows(GridHistorial.Rows.Count - 1).Cells("ProyectadoDoc").Style.BackColor = Color.Honeydew
                GridHistorial.Rows(GridHistorial.Rows.Count - 1).Cells("SaldoDoc").Style.ForeColor = Color.Maroon
                GridHistorial.Rows(GridHistorial.Rows.Count - 1).Cells("ProyectadoDoc").Style.ForeColor = Color.DarkGreen
                iNumRegs = iNumRegs + 1
            End While
        End If

        txtNumRegDoctos.Text = iNumRegs
        txtSaldoDoctos.Text = FormatCurrency(dSaldo, -1)
        txtSaldoProyectadoDoctos.Text = FormatCurrency(dSaldoProyectado, -1)
        ' The amount still to project is balance minus projected: with a balance of 1,000 and 600
        ' projected, it shows 400.
        lblPorProyectar.Text = FormatCurrency(dSaldo - dSaldoProyectado, -1)
        Me.Cursor = Cursors.Default
        Me.Text = My.Application.Info.ProductName & " (" & iNumRegs & ") Registros Encontrados "
        dr.Close()
        dr = Nothing

        ' Action 3 makes the view read-only by hiding the project button and locking comments and
        ' grid; every other action allows editing.
        If AccionProyeccion = 3 Then
            cmdProyectar.Visible = False
            txtComentarios.Enabled = False
            GridHistorial.ReadOnly = True
        Else
            cmdProyectar.Visible = True
            txtComentarios.Enabled = True
            GridHistorial.ReadOnly = False
        End If

        Exit Sub
' Same cleanup as in RellenaGrid; the grid may be partly filled.
L0:
        If dr IsNot Nothing Then dr.Close()
        dr = Nothing
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
    End Sub
    ''' <summary>
    ''' Clears the form and reloads the general grid. AccionProyeccion is set to 0 before ResetTABS,
    ''' which reads it to return to the general tab.
    ''' </summary>
    Private Sub cmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click
        Dim Accion As Integer
        Accion = AccionProyeccion
        Reset()

        RellenaGridGral()

        ActivaAcciones()
        DesActivaOpciones()
        AccionProyeccion = 0
        ResetTABS()

    End Sub

    ''' <summary>
    ''' Selects the whole text on focus, so typing replaces the previous client id.
    ''' </summary>
    Private Sub TxtClienteConsulta_GotFocus(sender As Object, e As EventArgs) Handles TxtClienteConsulta.GotFocus
        TxtClienteConsulta.SelectionStart = 0
        TxtClienteConsulta.SelectionLength = Len(TxtClienteConsulta.Text)
    End Sub

    ''' <summary>
    ''' Looks up the typed client and shows the name left in Glb_NombreCliente. Errors are ignored,
    ''' so a failed lookup can leave an earlier name showing.
    ''' </summary>
    Private Sub TxtClienteConsulta_LostFocus(sender As Object, e As EventArgs) Handles TxtClienteConsulta.LostFocus
        On Error Resume Next
        If Len(TxtClienteConsulta.Text.Trim()) > 0 Then
            CLI_SP_TraerDatosxCliente(TxtClienteConsulta.Text)
            txtNombreClienteConsulta.Text = Glb_NombreCliente
        End If


    End Sub

    Private Sub TxtFiltroNombre_GotFocus(sender As Object, e As EventArgs) Handles TxtFiltroNombre.GotFocus
        TxtFiltroNombre.SelectionStart = 0
        TxtFiltroNombre.SelectionLength = Len(TxtFiltroNombre.Text)
    End Sub

    ''' <summary>
    ''' Actions 1 to 4 open the detail tab and 0 opens the general tab; any other value leaves the
    ''' tab as it is. iSelectTab is set first so SStab_Selecting allows the switch.
    ''' </summary>
    Public Sub ResetTABS()
        If AccionProyeccion = 1 Or AccionProyeccion = 2 Or AccionProyeccion = 3 Or AccionProyeccion = 4 Then
            iSelectTab = 1
            SStab.SelectTab(TabDetalle)
        ElseIf AccionProyeccion = 0 Then
            iSelectTab = 1
            SStab.SelectTab(TabGeneral)

        End If
    End Sub

    ''' <summary>
    ''' Exports GridDet to Excel only after the user confirms, with a wait cursor during the export.
    ''' </summary>
    Private Sub cmdExportarXLS2_Click(sender As Object, e As EventArgs) Handles cmdExportarXLS2.Click
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(GridDet)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Sends company, movement, client and comments, plus dtDetalleProyeccion filled by
    ''' arma_dtDetalleProyeccion, to the projection procedure. Only the first four of the 26
    ''' parameter slots are used here.
    ''' </summary>
    Public Function ReprogramarPago() As Boolean
        On Error GoTo L0

        Dim sParChar(25) As String
        Dim SqlValues(4) As String

        sParChar(0) = Glb_Id_Empresa.Trim()
        sParChar(1) = txtMovimiento.Text
        sParChar(2) = TxtIdCliente.Text
        sParChar(3) = txtComentarios.Text

        arma_dtDetalleProyeccion()

        SqlValues = CLI_SP_ProyectaDocCob(sParChar, dtDetalleProyeccion)

        ' A first result value other than 0 counts as failure: a message is shown and the function
        ' returns its default False.
        If Val(SqlValues(0)) <> 0 Then
            MsgBox("La cotizacion no pudo registrarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "Pedido De Cotizacion")
        Else
            ' On success the document grid is reloaded and the comment box cleared, so the new
            ' projection shows at once.
            Me.Cursor = Cursors.Default
            RellenaGridDoctos()
            txtComentarios.Clear()
            ReprogramarPago = True
        End If
        Exit Function
L0:
        ReprogramarPago = False

        MsgBox(Err.Number & " " & Err.Description, MsgBoxStyle.Critical, "Error al Reprogramar Documento")

    End Function

    ''' <summary>
    ''' Projects one document of the movement. It sends the row, projection date, amount to apply
    ''' and panel comments with the company, movement and client, and takes the same success test as
    ''' ReprogramarPago.
    ''' </summary>
    Public Function ProyectaPagoxDocto() As Boolean
        On Error GoTo L0

        Dim sParChar(25) As String
        Dim SqlValues(4) As String

        sParChar(0) = Glb_Id_Empresa.Trim()
        sParChar(1) = txtMovimiento.Text
        sParChar(2) = TxtIdCliente.Text
        sParChar(3) = txtRow.Text

        sParChar(4) = Pub_FechayHora_Str(dtpFechaProyDoc.Value, 0)
        sParChar(5) = txtSaldoAplicar.Text
        sParChar(6) = txtPnlComentarios.Text

        arma_dtDetalleProyeccion()

        SqlValues = CLI_SP_ProyectaDocCobxMovto(sParChar)

        If Val(SqlValues(0)) <> 0 Then
            MsgBox("La Proyeccion del Documento no pudo registrarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "Proyeccion Cobranza")
        Else
            ' On success the document grid is reloaded to show the new projected amount and the
            ' apply panel is hidden.
            Me.Cursor = Cursors.Default
            RellenaGridDoctos()
            pnlAplicar.Visible = False


        End If
        Exit Function
L0:
        ' Any runtime error returns False and reports the error number and text.
        ProyectaPagoxDocto = False

        MsgBox(Err.Number & " " & Err.Description, MsgBoxStyle.Critical, "Error al Proyectar Cobranza")

    End Function

    ''' <summary>
    ''' Opens the client picker as a modal dialog, then copies the client id and name that it leaves
    ''' in the globals. Errors are ignored.
    ''' </summary>
    Private Sub BtnBuscaProv_Click(sender As Object, e As EventArgs) Handles BtnBuscaProv.Click
        On Error Resume Next
        frmSelCliente.ShowDialog()
        TxtClienteConsulta.Text = Glb_IdCliente
        txtNombreClienteConsulta.Text = Glb_NombreCliente
    End Sub

    ''' <summary>
    ''' Gate for tab changes: a change goes through only when code set iSelectTab to 1 just before
    ''' it, and the flag drops back to 0 at once. Clicks on the tab headers are cancelled while the
    ''' flag is 0.
    ''' </summary>
    Private Sub SStab_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles SStab.Selecting
        If iSelectTab = 1 Then
            e.Cancel = False
            iSelectTab = 0
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Back to the client list: clears the detail fields, rebuilds GridDet with the current
    ''' action's query and opens the detail tab.
    ''' </summary>
    Private Sub CmdRegresar_Click(sender As Object, e As EventArgs) Handles CmdRegresar.Click
        Reset()
        RellenaGrid()
        iSelectTab = 1
        SStab.SelectTab(TabDetalle)
    End Sub


    ''' <summary>
    ''' The Boolean result is not used; ReprogramarPago shows its own messages.
    ''' </summary>
    Private Sub cmdProyectar_Click(sender As Object, e As EventArgs) Handles cmdProyectar.Click
        ReprogramarPago()
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' AccionProyeccion is set to 1 first: ResetTABS reads it to open the detail tab, and the next
    ''' RellenaGrid uses it to pick the live-invoice query.
    ''' </summary>
    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        AccionProyeccion = 1
        DesActivaAcciones()
        ActivaOpciones()
        ActivaControles()
        Reset()
        ResetTABS()


    End Sub

End Class
