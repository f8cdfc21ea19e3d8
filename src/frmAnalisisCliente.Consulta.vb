Partial Public Class frmAnalisisCliente
    Inherits System.Windows.Forms.Form

    Public Sub CrearDtTempDiasPago()

        ' dtDiasPago must already hold a DataTable. Running this a second time on the same table
        ' throws, because the column names would repeat.
        Me.dtDiasPago.Columns.Add("id_cliente", GetType(String))
        Me.dtDiasPago.Columns.Add("Cliente", GetType(String))
        Me.dtDiasPago.Columns.Add("Sucursal", GetType(String))
        Me.dtDiasPago.Columns.Add("TipoDocto", GetType(String))
        Me.dtDiasPago.Columns.Add("Folio", GetType(String))
        Me.dtDiasPago.Columns.Add("AMF", GetType(String))
        Me.dtDiasPago.Columns.Add("FechaFactura", GetType(Date))
        Me.dtDiasPago.Columns.Add("AMP", GetType(String))
        Me.dtDiasPago.Columns.Add("FechaPagoFinal", GetType(Date))
        Me.dtDiasPago.Columns.Add("DiasPago", GetType(Double))
        Me.dtDiasPago.Columns.Add("Importe", GetType(Double))
    End Sub
    Public Sub CrearDtTempCartera()

        ' dtCartera must already hold a DataTable. Running this a second time on the same table
        ' throws, because the column names would repeat.
        Me.dtCartera.Columns.Add("id_cliente", GetType(String))
        Me.dtCartera.Columns.Add("Cliente", GetType(String))
        Me.dtCartera.Columns.Add("id_sucursal", GetType(String))
        Me.dtCartera.Columns.Add("numero", GetType(String))
        Me.dtCartera.Columns.Add("fecha", GetType(String))
        Me.dtCartera.Columns.Add("fechavence", GetType(String))
        Me.dtCartera.Columns.Add("Plazo", GetType(Integer))
        Me.dtCartera.Columns.Add("DiasVencidos", GetType(Integer))
        Me.dtCartera.Columns.Add("DiasCartera", GetType(Integer))
        Me.dtCartera.Columns.Add("total", GetType(Double))
    End Sub

    Private Sub frmAnalisisCliente_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dtFechaAnterior As Date
        Dim sMesFechaAnt As String
        Dim Dia As String
        Dim Anio As String
        ' Reset first so the flag is 1 only when the check below hides the cost section.
        iColInvisible = 0
        Call pubRellenarCboSucursales(cmbSucursales, True, Glb_TipoSucursales_Clientes)
        Call CargaEmpresas(cmbEmpresas, True)

        dgvVentasClienteT.ScrollBars = ScrollBars.None
        ' DateAdd clamps to the last day of a shorter target month, so a start on day 31 becomes
        ' day 30 in a 30-day month.
        dtFechaAnterior = DateAdd("m", -13, Now.Date)
        dtFechaInicio.Value = dtFechaAnterior
        sMesFechaAnt = Now.Date.ToString("MMM")
        ' Dia holds the day of the month and Anio holds the year. FirstDayOfWeek and
        ' FirstWeekOfYear do not change either value. Both labels read day-MMM-year, with the day
        ' not zero-padded and the month abbreviation taken from the current culture.
        Dia = DatePart(DateInterval.Day, Now.Date, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        Anio = DatePart(DateInterval.Year, Now.Date, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        lblfecha1.Text = Dia + "-" + sMesFechaAnt + "-" + Anio
        lblFecha2.Text = Dia + "-" + sMesFechaAnt + "-" + Anio

        ''format  DiasPago
        '  C2
        dgvDiasPago.Columns(dgvDiasPago.Columns.Count - 1).DefaultCellStyle.Format = "C2"
        '  para alinear a la derecha
        dgvDiasPago.Columns(dgvDiasPago.Columns.Count - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' The fixed indices here and the Count - 1 and Count - 2 offsets depend on the designer's
        ' column order.
        dgvDiasPago.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        '' columna AMP de dias de pagos
        dgvDiasPago.Columns(dgvDiasPago.Columns.Count - 2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


        dgvCartera.Columns(dgvCartera.Columns.Count - 1).DefaultCellStyle.Format = "C2"
        '  para alinear a la derecha
        dgvCartera.Columns(dgvCartera.Columns.Count - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCartera.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ''Columnas para los Plazos y DIas vencidos  para alinear a la derecha
        For i = 4 To dgvCartera.Columns.Count - 1
            dgvCartera.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        ' The totals grid is indexed with the same i, so it needs at least as many columns as
        ' dgvVentasCliente.
        For i = 5 To dgvVentasCliente.Columns.Count - 1
            dgvVentasCliente.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvVentasClienteT.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        FormatearGridVentas()
        ' VB's And binds tighter than Or, so this reads as (INCLUYENTE profile without cost
        ' viewing) Or any module other than ENETREPORTESADMON. Neither operator short-circuits,
        ' and UCase/Trim make every comparison ignore case and surrounding spaces.
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" And UCase(Trim(Glb_Alm_Ver_Costos)) = "NO" Or UCase(Trim(Glb_Modulo)) <> "ENETREPORTESADMON" Then
            iColInvisible = 1
            GroupBox1.Visible = False
        End If
    End Sub

    Private Sub BtnBuscaClienteConsulta_Click(sender As Object, e As EventArgs) Handles BtnBuscaClienteConsulta.Click
        On Error Resume Next

        frmSelCliente.ShowDialog()

        Txtid_cliente.Text = Glb_IdCliente
        TxtNombreCliente.Text = Glb_NombreCliente
        BtnConsultar.Focus()
    End Sub

    ''' <summary>Reads the customer typed and shows its name; an unknown one leaves the name blank,
    ''' and Consultar refuses it.</summary>
    Private Sub Txtid_cliente_Leave(sender As Object, e As EventArgs) Handles Txtid_cliente.Leave
        If Txtid_cliente.Text.Trim.Length > 0 Then
            CLI_SP_TraerDatosxCliente(Txtid_cliente.Text.Trim)
            TxtNombreCliente.Text = Glb_NombreCliente
        Else
            TxtNombreCliente.Text = ""
        End If
    End Sub

    Private Sub rbMargen_CheckedChanged(sender As Object, e As EventArgs) Handles rbMargen.CheckedChanged, rbMargenC.CheckedChanged
        ' The designer checks rbMargen before the grids have their columns.
        If dgvVentasClienteT.Columns.Count = 0 Then Exit Sub
        invisiblemargen()
    End Sub

    ''' <summary>Fills the three tabs for the customer over the period (the hidden start, 13 months
    ''' back, to the date picked), with the branch and company picked: payment days, portfolio and
    ''' the monthly sales with their margins. A customer the host does not know is refused.</summary>
    Private Sub BtnConsultar_Click(sender As Object, e As EventArgs) Handles BtnConsultar.Click
        On Error GoTo Errores
        CLI_SP_TraerDatosxCliente(Txtid_cliente.Text.Trim)
        TxtNombreCliente.Text = Glb_NombreCliente
        If Glb_iExisteCliente <> 1 Then
            MsgBox("Debes Especificar el Cliente ", MsgBoxStyle.Exclamation, "Cliente no valido")
            Exit Sub
        End If
        LblCargando.Visible = True
        LblCargando.Refresh()

        dtDiasPago = New DataTable("dtDiasPago")
        CrearDtTempDiasPago()
        Consulta("CLI_SPR_AnalisisCliente_DiasPago", dtDiasPago)
        dgvDiasPago.DataSource = dtDiasPago
        MostrarDiasPago(Glb_PlazoCliente)

        dtCartera = New DataTable("dtCartera")
        CrearDtTempCartera()
        Consulta("CLI_SPR_AnalisisCliente_Cartera", dtCartera)
        dgvCartera.DataSource = dtCartera
        lblSaldoTotal.Text = FormatCurrency(Suma(dtCartera, "total", ""))
        lblSaldoVencido.Text = FormatCurrency(Suma(dtCartera, "total", "DiasVencidos > 0"))

        ' The sales come in the grids' column order: one row a product, then the totals row.
        Dim Ventas As New DataTable, Totales As New DataTable
        Consulta("CLI_SPR_AnalisisCliente_Ventas", Ventas, Totales)
        dgvVentasCliente.Rows.Clear()
        For Each Fila As DataRow In Ventas.Rows
            dgvVentasCliente.Rows.Add(Fila.ItemArray)
        Next
        dgvVentasClienteT.Rows.Clear()
        For Each Fila As DataRow In Totales.Rows
            dgvVentasClienteT.Rows.Add(Fila.ItemArray)
        Next
        invisiblemargen()
        LblCargando.Visible = False
        Exit Sub
Errores:
        LblCargando.Visible = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error (Analisis Cliente)")
    End Sub

    ''' <summary>Runs one analysis procedure with the filters typed (company, branch, customer and
    ''' period) as parameters, and fills the tables with its result sets in order.</summary>
    Private Sub Consulta(NombreSP As String, ParamArray Tablas() As DataTable)
        Dim Cmd As New SqlClient.SqlCommand(NombreSP, Glb_cnnServer) With {.CommandType = CommandType.StoredProcedure, .CommandTimeout = 0}
        Cmd.Parameters.AddWithValue("@Id_Empresa", cmbEmpresas.SelectedValue)
        Cmd.Parameters.AddWithValue("@Id_Sucursal", cmbSucursales.Text)
        Cmd.Parameters.AddWithValue("@Id_Cliente", Txtid_cliente.Text.Trim)
        Cmd.Parameters.AddWithValue("@FechaIni", Pub_FechayHora_Str(dtFechaInicio.Value, 1))
        Cmd.Parameters.AddWithValue("@FechaFin", Pub_FechayHora_Str(dtFechaFin.Value, 2))
        Using da As New SqlClient.SqlDataAdapter(Cmd)
            da.Fill(0, 0, Tablas)
        End Using
    End Sub

    ''' <summary>The sum of a column over the rows that meet the filter; 0 when there are none.</summary>
    Private Function Suma(dt As DataTable, Columna As String, Filtro As String) As Double
        Dim Total As Object = dt.Compute("Sum(" & Columna & ")", Filtro)
        Return If(IsDBNull(Total), 0, CDbl(Total))
    End Function

    ''' <summary>Payment days: their average over the invoices, the customer's term and how far the
    ''' average goes past it, each branch's days and average, and the chart of days against term.</summary>
    Private Sub MostrarDiasPago(Plazo As Integer)
        Dim Facturas As Integer = dtDiasPago.Rows.Count
        Dim Promedio As Double = If(Facturas > 0, Suma(dtDiasPago, "DiasPago", "") / Facturas, 0)
        lblpromedio.Text = Format(Promedio, "0.00")
        lblPlazo.Text = Plazo
        lblPlazoMayor.Text = Format(Math.Max(Promedio - Plazo, 0), "0.00")
        lblTotalFacturas.Text = Facturas
        lblImporte.Text = "Total Importe: " & FormatCurrency(Suma(dtDiasPago, "Importe", ""))
        dgvPromedio.Rows.Clear()
        For Each Sucursal In dtDiasPago.AsEnumerable().GroupBy(Function(F) F("Sucursal").ToString)
            Dim Dias As Double = Sucursal.Sum(Function(F) CDbl(F("DiasPago")))
            dgvPromedio.Rows.Add(Sucursal.Key, Dias, Format(Dias / Sucursal.Count, "0.00"))
        Next
        If GraficaDiasPago.Series.Count < 2 Then Exit Sub ' Mono's Chart takes no Series
        GraficaDiasPago.Series("Plazo").Points.Clear()
        GraficaDiasPago.Series("DiasPago").Points.Clear()
        For Each F As DataRow In dtDiasPago.Rows
            GraficaDiasPago.Series("Plazo").Points.AddXY(F("Folio"), Plazo)
            GraficaDiasPago.Series("DiasPago").Points.AddXY(F("Folio"), F("DiasPago"))
        Next
    End Sub

End Class
