''' <summary>
''' Checks whether an invoice's status in the system matches its live status at the SAT tax service.
''' The caller fills the public fields before showing the form. Load builds a two-column Campo/Valor
''' table from them and queries the service synchronously through SAT_WSDL.ConsultarEstatusCFDI. It
''' then appends the answer rows, binds the table to the grid and colors a verdict label amber,
''' green or red.
''' </summary>
Public Class frmAuditEstatusSAT

    ' ----- Entrada -----
    Public Movimiento As String = ""
    Public Empresa As String = ""
    Public Cliente As String = ""
    Public UUID As String = ""
    Public RfcEmisor As String = ""
    Public RfcReceptor As String = ""
    ''' <summary>
    ''' Sent trimmed but otherwise unchanged as the tt value of the query string.
    ''' </summary>
    Public Total As String = "0"
    ''' <summary>
    ''' A blank value is shown as "(sin estatus)" and counts as matching a SAT answer of VIGENTE.
    ''' </summary>
    Public SatSistema As String = ""

    Private ReadOnly cRojo As Color = Color.FromArgb(176, 32, 32)
    Private ReadOnly cVerde As Color = Color.FromArgb(33, 120, 51)
    Private ReadOnly cAmbar As Color = Color.FromArgb(190, 120, 0)

    Private Sub frmAuditEstatusSAT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' --- Datos de la factura ---
        Dim dt As New DataTable
        dt.Columns.Add("Campo", GetType(String))
        dt.Columns.Add("Valor", GetType(String))
        dt.Rows.Add("Factura", Empresa.Trim() & "  " & Movimiento.Trim())
        dt.Rows.Add("Cliente", Cliente.Trim())
        dt.Rows.Add("UUID", UUID.Trim())
        dt.Rows.Add("RFC emisor", RfcEmisor.Trim())
        dt.Rows.Add("RFC receptor", RfcReceptor.Trim())
        dt.Rows.Add("Total", Total.Trim())
        dt.Rows.Add("Estatus en sistema", If(SatSistema.Trim() = "", "(sin estatus)", SatSistema.Trim()))

        lblVeredicto.BackColor = Color.FromArgb(31, 58, 95)
        lblVeredicto.Text = "Consultando al SAT..."
        ' Forces the "Consultando al SAT..." text to paint, because the call below blocks the UI
        ' thread.
        Me.Refresh()

        ' --- Consulta al SAT (solo lectura) ---
        Dim estado As String = ""
        Dim esCancelable As String = ""
        Dim estatusCancelacion As String = ""
        Dim codigoEstatus As String = ""
        Dim consultoSat As Boolean = False
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Builds an id/re/rr/tt query string from the trimmed fields. The values are
            ' concatenated as they are, with no encoding.
            Dim sat = SAT_WSDL.ConsultarEstatusCFDI("id=" & UUID.Trim() & "&re=" & RfcEmisor.Trim() & "&rr=" & RfcReceptor.Trim() & "&tt=" & Total.Trim())
            If sat IsNot Nothing Then
                estado = Trim(sat.Estado)
                esCancelable = Trim(sat.EsCancelable)
                estatusCancelacion = Trim(sat.EstatusCancelacion)
                codigoEstatus = Trim(sat.CodigoEstatus)
                ' The query counts as answered when the EFOS validation returns "200" or a
                ' non-empty Estado comes back. A Nothing result leaves it False.
                consultoSat = (Trim(sat.ValidacionEFOS) = "200") OrElse (estado <> "")
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' The exception text is discarded. "(error)" drives the verdict to amber, and the
            ' cursor is reset on both paths.
            estado = "(error)"
        End Try

        dt.Rows.Add("Estatus real SAT", If(estado = "", "(sin respuesta)", estado))
        dt.Rows.Add("¿Es cancelable? (SAT)", esCancelable)
        dt.Rows.Add("Estatus cancelación (SAT)", estatusCancelacion)
        dt.Rows.Add("Código SAT", codigoEstatus)

        ' A separate BindingContext gives the grid its own currency manager instead of sharing the
        ' form's.
        gDatos.BindingContext = New BindingContext()
        gDatos.DataSource = dt
        If gDatos.Columns.Count >= 2 Then
            gDatos.Columns(0).Width = 200
            gDatos.Columns(0).DefaultCellStyle.Font = New Font("Segoe UI", 9, FontStyle.Bold)
            gDatos.Columns(0).DefaultCellStyle.BackColor = Color.WhiteSmoke
            gDatos.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End If

        ' --- Veredicto ---
        Dim sistema As String = SatSistema.Trim().ToUpper()
        Dim reales As String = estado.ToUpper()
        ' Both sides are uppercased, so the match ignores case. For example, system "" against SAT
        ' "Vigente" gives green, system "CANCELADO" against SAT "Vigente" gives red, and an error
        ' or empty answer gives amber.
        If Not consultoSat OrElse reales = "" OrElse reales = "(ERROR)" Then
            lblVeredicto.BackColor = cAmbar
            lblVeredicto.Text = "No se pudo confirmar el estatus en el SAT. Reintenta más tarde."
        ElseIf sistema = reales OrElse (sistema = "" AndAlso reales = "VIGENTE") Then
            lblVeredicto.BackColor = cVerde
            lblVeredicto.Text = "COINCIDE.  Sistema y SAT = " & estado & ".  No requiere acción."
        Else
            lblVeredicto.BackColor = cRojo
            lblVeredicto.Text = "DIFERENCIA.  Sistema dice '" & If(SatSistema.Trim() = "", "(sin estatus)", SatSistema.Trim()) & "' pero el SAT dice '" & estado & "'.  Actualiza la factura."
        End If
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

End Class
