' Shows the invoices that one payment was applied to. The caller sets Pago before showing the
' form. Load checks it, runs a stored procedure, binds the result to the grid and calls Formatea
' to style columns and highlight rows. Double-clicking a row opens frmAuditDetalleDoc for that
' invoice.
Imports System.Data.SqlClient

Public Class frmAuditDetallePago

    ''' <summary>
    ''' The caller must set this before the form loads. An empty or whitespace-only value makes Load
    ''' show a notice and close the form.
    ''' </summary>
    Public Pago As String = ""
    ''' <summary>
    ''' Light red background for rows whose Timbre column reads "SIN TIMBRE".
    ''' </summary>
    Private ReadOnly cRojo As Color = Color.FromArgb(250, 222, 222)

    Private Sub frmAuditDetallePago_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any failure from here on, such as the connection, the procedure or the binding, jumps to
        ' Err_Form. It shows the message and leaves the form open, possibly with an empty grid.
        On Error GoTo Err_Form

        If String.IsNullOrWhiteSpace(Pago) Then
            MsgBox("No se especificó el pago.", vbInformation, Title:="Detalle de Pago")
            Me.Close()
            Exit Sub
        End If

        lblPago.Text = "Pago:  " & Pago.Trim() & vbCrLf & "Facturas a las que se aplicó este pago:"

        Dim cmd As New SqlCommand("CLI_SP_Audit_FacturasDePago", Conexiones.Glb_cnnServer())
        With cmd
            .CommandType = CommandType.StoredProcedure
            ' A timeout of 0 lets the procedure run without a time limit. The form waits for as
            ' long as it takes.
            .CommandTimeout = 0
            .Parameters.Add("@Pago", SqlDbType.NVarChar, 25).Value = Pago.Trim()

            Dim dtb As New DataTable
            Dim dap As SqlDataAdapter
            dap = New SqlDataAdapter(cmd)
            dap.Fill(dtb)
            gFacturas.DataSource = dtb
            ' Must run after DataSource is set, because the grid columns are generated from the
            ' DataTable. Before binding, every Columns.Contains check in Formatea would be false.
            Formatea()

        End With

        Exit Sub

Err_Form:
        MsgBox(Err().Description, vbOKOnly, "Error ( Detalle de Pago )")
    End Sub

    ''' <summary>
    ''' Applies a header, width and optional alignment to one column. A column the procedure did not
    ''' return is skipped silently. If both flags are True, centered wins because it is applied
    ''' last.
    ''' </summary>
    Private Sub Cab(ByVal col As String, ByVal titulo As String, ByVal ancho As Integer,
                    Optional ByVal alinDer As Boolean = False, Optional ByVal alinCen As Boolean = False)
        If gFacturas.Columns.Contains(col) Then
            gFacturas.Columns(col).HeaderText = titulo
            gFacturas.Columns(col).Width = ancho
            If alinDer Then gFacturas.Columns(col).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            If alinCen Then gFacturas.Columns(col).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End If
    End Sub

    Private Sub Formatea()
        gFacturas.EnableHeadersVisualStyles = False
        gFacturas.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(31, 58, 95)
        gFacturas.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        gFacturas.ColumnHeadersDefaultCellStyle.Font = New Font("Segoe UI", 8.5, FontStyle.Bold)
        gFacturas.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(244, 247, 251)
        gFacturas.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None

        Cab("Factura", "Factura", 130)
        Cab("Empresa", "Empresa", 75)
        Cab("Fecha", "Fecha", 90, , True)
        Cab("IdCliente", "Id Cli.", 55, , True)
        Cab("Cliente", "Cliente", 230)
        Cab("TotalFactura", "Total Factura", 110, True)
        Cab("MontoAplicado", "Monto Aplicado", 110, True)
        Cab("MetodoPago", "Mét. Pago", 70, , True)
        Cab("Estatus", "Estatus", 90, , True)
        Cab("EstatusSAT", "SAT", 80, , True)
        Cab("Timbre", "Timbre", 80, , True)
        Cab("FechaAplicacion", "Fecha Aplic.", 90, , True)

        ' These formats only take effect when the underlying values are dates or numbers. String
        ' values display unchanged.
        If gFacturas.Columns.Contains("Fecha") Then gFacturas.Columns("Fecha").DefaultCellStyle.Format = "dd/MM/yyyy"
        If gFacturas.Columns.Contains("FechaAplicacion") Then gFacturas.Columns("FechaAplicacion").DefaultCellStyle.Format = "dd/MM/yyyy"
        If gFacturas.Columns.Contains("TotalFactura") Then gFacturas.Columns("TotalFactura").DefaultCellStyle.Format = "N2"
        If gFacturas.Columns.Contains("MontoAplicado") Then gFacturas.Columns("MontoAplicado").DefaultCellStyle.Format = "N2"

        ' Tints each row whose Timbre value, once trimmed, equals "SIN TIMBRE". The comparison is
        ' case-sensitive, so " SIN TIMBRE " is marked but "Sin timbre" is not.
        For Each r As DataGridViewRow In gFacturas.Rows
            If gFacturas.Columns.Contains("Timbre") Then
                If r.Cells("Timbre").Value IsNot Nothing AndAlso r.Cells("Timbre").Value.ToString().Trim() = "SIN TIMBRE" Then
                    r.DefaultCellStyle.BackColor = cRojo
                End If
            End If
        Next
    End Sub

    Private Sub gFacturas_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles gFacturas.CellDoubleClick
        ' Doble clic en una factura -> muestra su detalle completo
        If e.RowIndex < 0 Then Exit Sub
        If Not gFacturas.Columns.Contains("Factura") Then Exit Sub

        ' A RowIndex below 0 means the header was double-clicked, so the handler returns before
        ' this point. Blank keys are ignored as well.
        Dim cve = gFacturas.Rows(e.RowIndex).Cells("Factura").Value
        If cve Is Nothing OrElse cve.ToString().Trim() = "" Then Exit Sub

        Dim frm As New frmAuditDetalleDoc()
        ' The detail form receives a one-item list holding the trimmed invoice key. It is disposed
        ' after ShowDialog because a modal form is not disposed when it closes.
        frm.Movimientos = New List(Of String) From {cve.ToString().Trim()}
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

End Class
