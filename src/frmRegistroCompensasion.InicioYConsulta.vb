Imports System.Data.SqlClient
Partial Public Class frmRegistroCompensasion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses on this form can bind to their Click events.
    ''' </summary>
    Private WithEvents cmdAgregaaOC As Button
    Private WithEvents cmdQuitarOC As Button

    ''' <summary>
    ''' Columns are looked up by their designer names, so renaming a column makes that lookup return
    ''' Nothing and the form fails to load. Money and exchange-rate columns are right-aligned and
    ''' code columns are centred.
    ''' </summary>
    Private Sub FormateaGrid()
        Me.Grid.Columns("ColTotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Grid.Columns("ColEstatus").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.Grid.Columns("ColFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.Grid.Columns("ColMovimiento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.Grid.Columns("ColId_Cliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.Grid.Columns("ColId_Cuenta").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.Grid.Columns("ColTC").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

        Me.GridPoliza.Columns("colRenglon").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.GridPoliza.Columns("colDebe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.GridPoliza.Columns("colHaber").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.GridPoliza.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

        Me.GridAplicaciones.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' Puts the header back to the defaults of a fresh capture: today's date, empty client fields,
    ''' zero amounts, exchange rate 1, status CAPTURA, and empty detail grids. CboCuentas,
    ''' cboMetodoPago, CboBancos and CboMoneda must already hold at least one item, because only the
    ''' branch combo is checked before SelectedIndex is set to 0.
    ''' </summary>
    Private Sub Reset()
        Me.DpFecha.Value = Date.Today
        Me.TxtNombreCliente.Text = ""
        Me.TxtConcepto.Text = ""

        Me.TxtCliente.Text = ""
        Me.TxtRfcCliente.Text = ""
        Me.txtEstatusCliente.Text = ""


        Me.CboCuentas.SelectedIndex = 0
        If Me.cboSucursal.Items.Count > 0 Then Me.cboSucursal.SelectedIndex = 0
        Me.cboMetodoPago.SelectedIndex = 0
        Me.CboBancos.SelectedIndex = 0
        Me.txtReferencia.Text = ""
        Me.CboMoneda.SelectedIndex = 0
        ' The numbers are converted to text implicitly, so these boxes show "0", and 1.0 below
        ' becomes "1".
        Me.TxtImporteAplicado.Text = 0
        Me.TxtImporteXaplicar.Text = 0
        Me.TxtTotalDepositoPesos.Text = 0
        Me.txtTipoCambio.Text = 1.0
        Me.CboMoneda.SelectedIndex = 0
        Me.txtEstatus.Text = "CAPTURA"

        Me.lblPoliza.Text = ""


        ' Both detail grids are unbound, so their rows are removed directly rather than by
        ' clearing a data source.
        Me.GridPoliza.Rows.Clear()
        Me.GridAplicaciones.Rows.Clear()
    End Sub


    ''' <summary>
    ''' Fills every lookup combo before any document can be loaded. Only users whose profile is
    ''' INCLUYENTE get their command buttons evaluated against this form's name.
    ''' </summary>
    Private Sub frmRegistroCompensasion_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then NetFunciones.EvaluarAcciones(Me.Name(), Me.cmdNuevo, Me.cmdModificar, Me.cmdConsultar, Me.cmdEliminar)
        FormateaGrid()

        ' With this default status, the first refresh lists only documents still in CAPTURA.
        Me.CboEstatusConsulta.Text = "CAPTURA"

        ' The second call passes True for the query combo, while the capture combo passes False.
        CargarCuentaBancarias(Me.CboCuentas, Glb_Id_Empresa, "", False)
        CargarCuentaBancarias(Me.CboCuentasConsultas, Glb_Id_Empresa, "", True)
        CargarBancos(Me.CboBancos)
        pubRellenarCboMetodoPago(Me.cboMetodoPago, "Compensacion")
        pubRellenarCboSucursales(Me.cboSucursal, False, Glb_TipoSucursales_Clientes)
        pubRellenarCboSucursales(Me.CboSucursalesConsultas, True, Glb_TipoSucursales_Clientes)
        CargarAsistentePolizas(Me.CboAsistenteContable, "Depositos", "")
        Me.cboMonedaConsulta.SelectedIndex = 0
        ' The Temp table is added by name, so it exists only after Load has run, and adding it
        ' again to the same DataSet would raise a duplicate-name error.
        Me.ds.Tables.Add("Temp")
        Me.ds.Tables(0).Columns.Add("OC")
        Me.ds.Tables(0).Columns.Add("Total")

    End Sub

    ''' <summary>
    ''' Recomputes heights top-down from the form height. With a form height of 700 and
    ''' FrameAcciones at 80, SSTab becomes 580. With FrameConsultas at 100, Grid becomes 440.
    ''' GridPoliza stays at 135 and GridAplicaciones takes the rest of FrameArticulos. Any error
    ''' raised while resizing is ignored and the next line still runs.
    ''' </summary>
    Private Sub frmRegistroCobranza_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
        On Error Resume Next
        Me.SSTab.Height = Me.Height - Me.FrameAcciones.Height - 40
        Me.Grid.Height = Me.SSTab.Height - Me.FrameConsultas.Height - 40

        Me.FrameArticulos.Height = Me.SSTab.Height - Me.FrameEncabezados.Height - 40
        Me.GridPoliza.Height = 135
        Me.GridAplicaciones.Height = Me.FrameArticulos.Height - Me.GridPoliza.Height
    End Sub

    ''' <summary>
    ''' The list commands (Acciones) and Aceptar/Cancelar (Opciones) are switched as opposites: the
    ''' new, modify and consult handlers disable the first group and enable the second.
    ''' </summary>
    Private Sub ActivaAcciones()
        Me.cmdNuevo.Enabled = True
        Me.cmdModificar.Enabled = True
        Me.cmdConsultar.Enabled = True
        Me.cmdEliminar.Enabled = True
        Me.cmdRefrescar.Enabled = True
        Me.CmdReporte.Enabled = True
        Me.BtnExporta_a_Excel.Enabled = True
    End Sub
    Private Sub ActivaOpciones()
        Me.CmdAceptar.Enabled = True
        Me.CmdCancela.Enabled = True
    End Sub
    Private Sub DesActivaAcciones()
        Me.cmdNuevo.Enabled = False
        Me.cmdModificar.Enabled = False
        Me.cmdConsultar.Enabled = False
        Me.cmdEliminar.Enabled = False
        Me.CmdReporte.Enabled = False
        Me.cmdRefrescar.Enabled = False
        Me.BtnExporta_a_Excel.Enabled = False
    End Sub
    Private Sub DesActivaOpciones()
        Me.CmdAceptar.Enabled = False
        Me.CmdCancela.Enabled = False
    End Sub

    ''' <summary>
    ''' Behaviour depends on AccionMovimientoCob, which the handlers below set to 1 for new, 2 for
    ''' modify and 3 for consult. Mode 3 enables nothing here.
    ''' </summary>
    Private Sub ActivaControles()
        Me.FrameEncabezados.Enabled = True
        ' In new mode the detail frame stays disabled, while branch and client search are open.
        If AccionMovimientoCob = 1 Then
            Me.FrameArticulos.Enabled = False
            Me.cboSucursal.Enabled = True
            Me.BtnBuscarCliente.Enabled = True

        ElseIf AccionMovimientoCob = 2 Then
            Me.DpFecha.Enabled = True
            Me.TxtConcepto.Enabled = True
            Me.CboBancos.Enabled = True
            Me.CboCuentas.Enabled = True
            Me.txtReferencia.Enabled = True
            Me.cboSucursal.Enabled = False

            ' Once a document has applications loaded, its client, currency and exchange rate are
            ' frozen. If GridAplicaciones holds 2 rows, all four controls are disabled. This is
            ' why cmdModificar calls this only after loading the document.
            If Me.GridAplicaciones.Rows.Count > 0 Then
                Me.TxtCliente.Enabled = False
                Me.BtnBuscarCliente.Enabled = False
                Me.CboMoneda.Enabled = False
                Me.txtTipoCambio.Enabled = False
            Else
                Me.TxtCliente.Enabled = True
                Me.BtnBuscarCliente.Enabled = True
                Me.CboMoneda.Enabled = True
                Me.txtTipoCambio.Enabled = True
            End If

            Me.btnAplicar.Visible = True
            Me.btnDesaplicar.Visible = True
            Me.FrameArticulos.Enabled = True

        End If
    End Sub
    ''' <summary>
    ''' Used for consult mode: the whole header is locked and the apply/unapply buttons are hidden.
    ''' </summary>
    Private Sub DesActivaControles()
        Me.FrameEncabezados.Enabled = False
        Me.btnAplicar.Visible = False
        Me.btnDesaplicar.Visible = False
    End Sub

    Private Sub CmdRefrescar_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Builds the listing query over CLI_EdoCta rows of series COMP, joined to their client and
    ''' bank account. Each optional filter is appended only when its combo or box holds a concrete
    ''' value. RellenaGrid always supplies all five parameters, but the statement uses only the ones
    ''' whose placeholders were appended here.
    ''' </summary>
    Private Function EstableceSql() As String
        Dim CadSql As String = ""

        CadSql = " Select Coalesce(S.TempAccion,'') as Accion,Coalesce(S.TempAutorizado,'') as Autorizado,B.id_cuenta, "
        CadSql = CadSql & " b.Cuenta,     "
        CadSql = CadSql & " b.Nombre,     "
        CadSql = CadSql & " s.Cve_Documento as movimiento, "
        CadSql = CadSql & " s.id_sucursal,"
        CadSql = CadSql & " s.sEstatus ESTATUS,    "
        CadSql = CadSql & " s.fecha,      "
        CadSql = CadSql & " c.id_cliente, "
        CadSql = CadSql & " c.nombre as Nombrecliente,"
        CadSql = CadSql & " s.tipodoc as tipo,       "
        CadSql = CadSql & " s.moneda,     "
        CadSql = CadSql & " s.total,      "
        CadSql = CadSql & " s.tcambio,    "
        CadSql = CadSql & " s.concepto,   "
        CadSql = CadSql & " s.fum,        "
        CadSql = CadSql & " s.id_usuario ,Coalesce(S.Poliza,'') as Poliza,Coalesce(S.PolizaCancelacion,'') as CPoliza "
        CadSql = CadSql & " From CLI_EdoCta S    "
        CadSql = CadSql & " INNER JOIN Clientes C on C.Id_Cliente=S.Id_Cliente"
        CadSql = CadSql & " INNER JOIN Ctabancos B on S.id_cuentabancos=B.id_cuenta  "
        CadSql = CadSql & " Where s.id_empresa=@IdEmpresa"
        CadSql = CadSql & " And s.SERIE ='COMP'"
        If Me.cboMonedaConsulta.Text.Trim().ToUpper() <> "TODOS" And Me.cboMonedaConsulta.Text.Trim().ToUpper() <> "TODAS" And Me.cboMonedaConsulta.Text.Trim() <> "" Then
            CadSql = CadSql & " And s.MONEDA     = @Moneda"
        End If
        If Me.TxtClienteConsulta.Text.Trim().Length > 0 Then
            CadSql = CadSql & " And s.id_cliente     = @Cliente"
        End If
        ' An account id of zero or less means no account filter.
        If Me.CboCuentasConsultas.SelectedValue > 0 Then
            CadSql = CadSql & " And s.id_cuenta     = " & Me.CboCuentasConsultas.SelectedValue
        End If

        ' A branch of TODAS or blank means no branch filter.
        If Me.CboSucursalesConsultas.Text.Trim().ToUpper() <> "TODAS" And Me.CboSucursalesConsultas.Text.Trim().Length > 0 Then
            CadSql = CadSql & " And s.id_sucursal = @Sucursal"
        End If

        If UCase(Trim(Me.CboEstatusConsulta.Text)) <> "TODOS" Then
            CadSql = CadSql & " And s.sestatus= @Estatus "
        End If
        CadSql = CadSql & " And (s.sestatus= 'CAPTURA'"
        CadSql = CadSql & " OR  (s.Fecha >= '" & Format(Me.DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00'"
        CadSql = CadSql & " And s.Fecha <= '" & Format(Me.DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59')) "

        CadSql = CadSql & " Order by S.Fecha,S.Id_Cuentabancos "
        Return CadSql
    End Function
    ''' <summary>
    ''' Runs the query from EstableceSql and adds one grid row per document. Each row is coloured by
    ''' status, then a yellow totals row is appended and the row count is shown in the title. Any
    ''' error jumps to L0, which restores the cursor, closes the reader and shows the message.
    ''' </summary>
    Public Sub RellenaGrid()
        On Error GoTo L0

        Dim SqlQuery As String
        Dim Linea As Integer, TotalGeneral As Decimal = 0
        Dim EstatusProceso As String = ""
        Dim AutorizadoPor As String = ""

        SqlQuery = ""
        SqlQuery = EstableceSql()


        ' Uses the shared connection Glb_cnnServer, which must already be open because
        ' ExecuteReader throws on a closed connection.
        Dim Cmd As New SqlClient.SqlCommand(SqlQuery, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@IdEmpresa", Glb_Id_Empresa.ToString.Trim)
        Cmd.Parameters.AddWithValue("@Moneda", Me.cboMonedaConsulta.Text.Trim())
        Cmd.Parameters.AddWithValue("@Cliente", Me.TxtClienteConsulta.Text.Trim())
        Cmd.Parameters.AddWithValue("@Sucursal", Me.CboSucursalesConsultas.Text.Trim())
        Cmd.Parameters.AddWithValue("@Estatus", Trim(Me.CboEstatusConsulta.Text))
        Dim DtsLector As SqlClient.SqlDataReader = Cmd.ExecuteReader
        Linea = 0

        Me.Cursor = Cursors.WaitCursor
        Me.Grid.Rows.Clear()

        EstatusProceso = ""
        AutorizadoPor = ""
        Me.Barra.Value = 0
        If DtsLector.HasRows = True Then
            Do While DtsLector.Read()
                Me.Barra.Value = Linea

                ' Captured documents show ACTUALIZAR as their pending action with no authoriser.
                ' Other documents show the action and authoriser stored on the row.
                If Trim(DtsLector("Estatus")) = "CAPTURA" Then
                    EstatusProceso = "ACTUALIZAR"
                    AutorizadoPor = ""
                Else
                    AutorizadoPor = Trim(DtsLector("Autorizado"))
                    EstatusProceso = Trim(DtsLector("Accion"))
                End If

                ' Values are added by position, so their order must match the designer column
                ' order of Grid. Total sits at index 14.
                Me.Grid.Rows.Add(EstatusProceso, AutorizadoPor, DtsLector("id_cuenta"), Trim(DtsLector("cuenta")), Trim(DtsLector("nombre")), Trim(DtsLector("movimiento")), Trim(DtsLector("id_sucursal")), Trim(DtsLector("Estatus")), Format(DtsLector("Fecha"), "dd/MMM/yyyy"), Trim(DtsLector("Id_Cliente")), Trim(DtsLector("NombreCliente")), Trim(DtsLector("Tipo")), Trim(DtsLector("Moneda")), FormatNumber(DtsLector("tcambio"), 2), FormatNumber(DtsLector("Total"), 2), Trim(DtsLector("Concepto")), Trim(DtsLector("Poliza")), Trim(DtsLector("CPoliza")), Format(DtsLector("Fum"), "dd/MM/yyyy HH:mm:ss"), Trim(DtsLector("id_Usuario")))

                ' The status value ACTUALIZAD is compared exactly as written. Statuses other than
                ' the three listed keep the grid's default colours.
                If Trim(DtsLector("Estatus")).ToString.ToUpper = "ACTUALIZAD" Then
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.White
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkBlue
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColEstatus").Style.BackColor = Color.LightGreen
                ElseIf Trim(DtsLector("Estatus")).ToString.ToUpper = "CAPTURA" Then
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGray
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkRed
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColEstatus").Style.BackColor = Color.Gray
                ElseIf Trim(DtsLector("Estatus")).ToString.ToUpper = "CANCELADO" Then
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.DarkRed
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColEstatus").Style.BackColor = Color.White
                End If
                Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColConcepto").Style.BackColor = Color.White
                Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColConcepto").Style.ForeColor = Color.Black

                ' Total is summed as stored, without applying tcambio, so with no currency filter
                ' the footer adds amounts of different currencies together.
                TotalGeneral += DtsLector("Total")
                Linea = Linea + 1

                ' The reader cannot tell the row count in advance, so the bar maximum is kept one
                ' step ahead of the value. After the third row, Value and Maximum are both 3.
                Me.Barra.Maximum = Me.Barra.Value + 1
                Me.Barra.Value = Me.Barra.Value + 1
            Loop

        End If
        Me.Cursor = Cursors.Default
        ' Added even when no documents were found, so Grid always ends with this row. Its fourteen
        ' leading blanks put the sum under the Total column at index 14.
        Me.Grid.Rows.Add("", "", "", "", "", "", "", "", "", "", "", "", "", "", FormatNumber(TotalGeneral, 2), "", "", "")
        Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow

        Me.Barra.Value = Me.Barra.Maximum
        ' Linea counts only document rows, so the footer row is not included in the title.
        Me.Text = My.Application.Info.ProductName & " (" & Linea & ") Documentos Encontrados "
        DtsLector.Close()
        DtsLector = Nothing
        Exit Sub
' The reader is closed here as well, so an error part-way through the loop does not leave it open
' on the shared connection.
L0:
        Me.Cursor = Cursors.Default
        If DtsLector IsNot Nothing Then DtsLector.Close()
        DtsLector = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
    End Sub

    Private Sub BtnExporta_a_Excel_Click(sender As System.Object, e As System.EventArgs) Handles BtnExporta_a_Excel.Click
        ' The export runs only after the user answers Yes, and the wait cursor is shown until
        ' Exporta_a_Excel returns.
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' The header is reset before the form closes.
    ''' </summary>
    Private Sub CmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles CmdSalir.Click
        Reset()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Enters new mode. ActivaControles runs before Reset, but mode 1 does not read the detail
    ''' grids, so the order does not change which controls are enabled.
    ''' </summary>
    Private Sub cmdNuevo_Click(sender As System.Object, e As System.EventArgs) Handles cmdNuevo.Click
        AccionMovimientoCob = 1
        DesActivaAcciones()
        ActivaOpciones()
        ActivaControles()
        Reset()
        ResetTABS()
        Me.DpFecha.Focus()
        Me.Text = My.Application.Info.ProductName & " ( Nuevo DOCUMENTO )"
    End Sub

    ''' <summary>
    ''' Enters modify mode for the document in the current grid row. The status is read again
    ''' through VOficina.DameEstatusDeposito instead of from the grid cell, and only documents in
    ''' CAPTURA may be edited.
    ''' </summary>
    Private Sub cmdModificar_Click(sender As System.Object, e As System.EventArgs) Handles cmdModificar.Click
        If Me.Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        AccionMovimientoCob = 2
        ' Reset runs before loading, so fields that TraerDatosMovimientoCobranza does not fill
        ' start from the capture defaults.
        Reset()
        ' Grid must have a current cell. The movement code taken from it is kept in MovimientoCob
        ' for the later load.
        MovimientoCob = Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells("ColMovimiento").Value.ToString
        EstatusMovimientoCob = VOficina.DameEstatusDeposito(MovimientoCob)
        If UCase(Trim(EstatusMovimientoCob)) <> "CAPTURA" Then
            MsgBox("El Deposito Seleccionado : " & Trim(MovimientoCob) & " No Presenta un Estatus PENDIENTES, no es Posible Modificarlo", MsgBoxStyle.Critical, "Estatus Incorrecto de DEPOSITO")
            Exit Sub
        End If
        If TraerDatosMovimientoCobranza(MovimientoCob) Then
            DesActivaAcciones()
            ActivaOpciones()
            ActivaControles()
            ' The client is locked here even when ActivaControles enabled it because no
            ' applications exist yet.
            Me.TxtCliente.Enabled = False
            Me.BtnBuscarCliente.Enabled = False
            ResetTABS()
            Me.Text = " Modificar Deposito ( " & Trim(MovimientoCob) & " ) "
        Else
            MsgBox("El Documento Seleccionado No Se Localizo, Refresca Datos e Intenta de Nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
        End If
    End Sub

    ''' <summary>
    ''' Enters read-only consult mode. Unlike cmdModificar, no status check or Reset runs first, so
    ''' a document of any status can be viewed.
    ''' </summary>
    Private Sub cmdConsultar_Click(sender As System.Object, e As System.EventArgs) Handles cmdConsultar.Click
        If Me.Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        AccionMovimientoCob = 3
        MovimientoCob = Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells("ColMovimiento").Value.ToString

        If TraerDatosMovimientoCobranza(MovimientoCob) Then
            ' The header is locked while Aceptar and Cancelar stay enabled, and the list commands
            ' stay disabled until one of them is used.
            DesActivaControles()
            ActivaOpciones()
            DesActivaAcciones()
            ResetTABS()
            Me.Text = " Consultando Deposito ( " & Trim(MovimientoCob) & " ) "
        Else
            MsgBox("El DOCUMENTO Seleccionado no se localizo, refresca los datos e intenta de nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
        End If

    End Sub
End Class
