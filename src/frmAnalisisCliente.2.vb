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
        Dim Semana2 As String
        Dim Semana1 As String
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
        ' Semana2 holds the day of the month and Semana1 holds the year. FirstDayOfWeek and
        ' FirstWeekOfYear do not change either value. Both labels read day-MMM-year, with the day
        ' not zero-padded and the month abbreviation taken from the current culture.
        Semana2 = DatePart(DateInterval.Day, Now.Date, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        Semana1 = DatePart(DateInterval.Year, Now.Date, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        lblfecha1.Text = Semana2 + "-" + sMesFechaAnt + "-" + Semana1
        lblFecha2.Text = Semana2 + "-" + sMesFechaAnt + "-" + Semana1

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

End Class
