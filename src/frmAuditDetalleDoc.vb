' Shows one or more documents side by side, each as a panel with its header fields and item lines
' read from a stored procedure. The Load handler builds one proportional column per entry in
' Movimientos and fills each with a panel from ConstruyePanel. ConstruyePanel creates the title
' label and the two grids, then calls CargaDocumento to fill them. CargaDocumento reports a
' missing document or an error on the title label itself, so one failed document does not stop the
' others from loading.
Imports System.Data.SqlClient

''' <summary>
''' Muestra el detalle de un documento (cabecera + artículos) detectado por la
''' auditoría de conciliación. Si recibe varios documentos ( modo InterCia ) los
''' presenta en paneles con DockStyle.Fill dentro de un TableLayoutPanel: cada
''' documento ocupa una columna proporcional y se expande con el formulario.
''' </summary>
Public Class frmAuditDetalleDoc

    ' Lista de movimientos a mostrar ( en el orden de columnas deseado ). Se
    ' llena antes de mostrar el formulario.
    Public Movimientos As New List(Of String)

    ' Colores ( mismo criterio visual que la auditoría ).
    Private ReadOnly cAzul As Color = Color.FromArgb(31, 58, 95)
    ''' <summary>
    ''' Title colours: red for revoked or cancelled documents, green for ACTUALIZAD, and amber when
    ''' the document is not found or its load fails.
    ''' </summary>
    Private ReadOnly cRojo As Color = Color.FromArgb(176, 32, 32)
    Private ReadOnly cVerde As Color = Color.FromArgb(33, 120, 51)
    Private ReadOnly cAmbar As Color = Color.FromArgb(190, 120, 0)

    Private Sub frmAuditDetalleDoc_Load(sender As Object, e As EventArgs) Handles Me.Load

        On Error GoTo NotificarError

        ' The caller must fill Movimientos before showing the form; with nothing to show, the form
        ' closes right after the message.
        If Movimientos Is Nothing OrElse Movimientos.Count = 0 Then
            MsgBox("No se especificó documento a mostrar.", MsgBoxStyle.Information, "Detalle")
            Me.Close()
            Exit Sub
        End If

        ' Suspending layout stops the table from recalculating after every column and panel added;
        ' ResumeLayout applies all the changes in one pass.
        Layout.SuspendLayout()
        Layout.Controls.Clear()
        Layout.ColumnStyles.Clear()

        ' Una columna proporcional ( 100 / N ) por documento: los paneles
        ' comparten el ancho disponible y se expanden con el formulario.
        Layout.ColumnCount = Movimientos.Count
        For i As Integer = 0 To Movimientos.Count - 1
            ' Each column gets an equal share, e.g. three documents give 33.33% each.
            Layout.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0F / Movimientos.Count))
            Layout.Controls.Add(ConstruyePanel(Movimientos(i)), i, 0)
        Next

        Layout.ResumeLayout()

        If Movimientos.Count > 1 Then
            Me.Text = "Detalle Comparativo de Documentos InterCia"
        Else
            Me.Text = "Detalle de Documento  -  " & Movimientos(0)
        End If

        Exit Sub

NotificarError:
        ' The form stays open with whatever panels were already added before the failure.
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Detalle Documento )")
    End Sub

    ''' <summary>Construye el panel ( encabezado + artículos + cabecera de bloque ).</summary>
    Private Function ConstruyePanel(Movimiento As String) As Panel

        Dim pnl As New Panel With {
            .Dock = DockStyle.Fill,
            .Padding = New Padding(6)
        }

        ' --- Encabezado del documento ( bloque de color anclado arriba ) ---
        Dim lblTit As New Label With {
            .Dock = DockStyle.Top,
            .Height = 40,
            .TextAlign = ContentAlignment.MiddleCenter,
            .Font = New Font("Segoe UI", 11, FontStyle.Bold),
            .ForeColor = Color.White,
            .BackColor = cAzul,
            .Text = Movimiento
        }

        ' Header grid for the Campo/Valor rows; column headers are hidden because each row already
        ' names its field.
        Dim gHead As New DataGridView With {
            .Dock = DockStyle.Top,
            .Height = 250,
            .ReadOnly = True,
            .RowHeadersVisible = False,
            .AllowUserToAddRows = False,
            .AllowUserToResizeRows = False,
            .ColumnHeadersVisible = False,
            .BackgroundColor = Color.White,
            .BorderStyle = BorderStyle.FixedSingle,
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
        }

        Dim lblItems As New Label With {
            .Dock = DockStyle.Top,
            .Height = 22,
            .Text = "  Artículos:",
            .Font = New Font("Segoe UI", 8.5, FontStyle.Bold),
            .TextAlign = ContentAlignment.MiddleLeft,
            .BackColor = Color.Gainsboro
        }

        ' Item grid fills whatever height is left after the fixed-height Top controls.
        Dim gItems As New DataGridView With {
            .Dock = DockStyle.Fill,
            .ReadOnly = True,
            .RowHeadersVisible = False,
            .AllowUserToAddRows = False,
            .BackgroundColor = Color.White,
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect,
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        }

        ' Loading happens before the grids are placed in the panel, so CargaDocumento must supply
        ' its own BindingContext for binding to create columns.
        CargaDocumento(Movimiento, lblTit, gHead, gItems)

        ' Orden de apilado: Fill primero, luego Top ( gItems ocupa el hueco restante ).
        pnl.Controls.Add(gItems)
        ' Among Top-docked controls, the one added last sits highest, so lblTit ends at the very
        ' top, followed by gHead and then lblItems.
        pnl.Controls.Add(lblItems)
        pnl.Controls.Add(gHead)
        pnl.Controls.Add(lblTit)

        Return pnl

    End Function

    ''' <summary>Carga cabecera ( 2 columnas Campo/Valor ) y artículos en el panel.</summary>
    Private Sub CargaDocumento(Movimiento As String, lblTit As Label, gHead As DataGridView, gItems As DataGridView)

        On Error GoTo NotificarError

        ' Fill opens the shared connection if it is closed and closes it again afterwards.
        Dim cmd As New SqlClient.SqlCommand("CLI_SP_Audit_DetalleDoc", Conexiones.Glb_cnnServer)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 120
        ' Trimmed to 25 characters at most, matching the parameter size.
        cmd.Parameters.Add("@Movimiento", SqlDbType.NVarChar, 25).Value = Movimiento.Trim

        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        da.Fill(ds)

        ' The first result set is the header and the second is the items; a missing set becomes an
        ' empty table, so the code below never meets Nothing.
        Dim dtCab As DataTable = If(ds.Tables.Count > 0, ds.Tables(0), New DataTable)
        Dim dtItems As DataTable = If(ds.Tables.Count > 1, ds.Tables(1), New DataTable)

        ' Not found: amber title, and both grids stay unbound.
        If dtCab.Rows.Count = 0 Then
            lblTit.Text = Movimiento & "  (no encontrado)"
            lblTit.BackColor = cAmbar
            Exit Sub
        End If

        ' Only the first header row is used even if the procedure returns several.
        Dim rowC As DataRow = dtCab.Rows(0)
        Dim empresa As String = rowC("Empresa").ToString.Trim
        Dim estSis As String = rowC("EstatusSistema").ToString.Trim
        Dim estSat As String = rowC("EstatusSAT").ToString.Trim

        ' Título y color de cabecera según el estatus del documento.
        lblTit.Text = empresa & "  -  " & Movimiento & "   [" & estSis & " / " & If(estSat = "", "sin SAT", estSat) & "]"

        ' Red takes priority: a document whose system status is ACTUALIZAD but whose SAT status is
        ' "Cancelado" still turns red.
        If estSis = "REVOCADO" OrElse estSis = "CANCELADO" OrElse estSat = "Cancelado" Then
            lblTit.BackColor = cRojo
        ElseIf estSis = "ACTUALIZAD" Then
            lblTit.BackColor = cVerde
        Else
            lblTit.BackColor = cAzul
        End If

        ' Cabecera formateada como pares Campo / Valor para presentarse vertical.
        Dim dtHead As New DataTable
        dtHead.Columns.Add("Campo", GetType(String))
        dtHead.Columns.Add("Valor", GetType(String))

        Dim fc As Date
        Dim sFechaCanc As String = ""
        ' A null value converts to an empty string and fails the parse; a date whose year is 1910
        ' or earlier is also treated as having no cancellation date, so no row is added for it.
        If Date.TryParse(rowC("FechaCancelacion").ToString, fc) AndAlso fc.Year > 1910 Then
            sFechaCanc = Format(fc, "dd/MM/yyyy")
        End If

        dtHead.Rows.Add("Empresa", empresa)
        dtHead.Rows.Add("Sucursal", rowC("Sucursal").ToString.Trim)
        dtHead.Rows.Add("Tipo", rowC("Tipo").ToString.Trim)
        ' CDate throws on a null or non-date Fecha, which sends control to the handler and marks
        ' the title amber.
        dtHead.Rows.Add("Fecha", Format(CDate(rowC("Fecha")), "dd/MM/yyyy HH:mm"))
        dtHead.Rows.Add("Cliente", rowC("IdCliente").ToString.Trim & "  " & rowC("Cliente").ToString.Trim)
        dtHead.Rows.Add("RFC", rowC("RFC").ToString.Trim)
        dtHead.Rows.Add("Vendedor", rowC("IdVendedor").ToString.Trim & "  " & rowC("Vendedor").ToString.Trim)
        dtHead.Rows.Add("Estatus Sistema", estSis)
        dtHead.Rows.Add("Estatus SAT", If(estSat = "", "sin timbre", estSat))
        dtHead.Rows.Add("UUID", rowC("UUID").ToString.Trim)
        dtHead.Rows.Add("Método Pago", rowC("MetodoPago").ToString.Trim)
        dtHead.Rows.Add("Subtotal", FormatNumber(rowC("Subtotal"), 2))
        dtHead.Rows.Add("IVA", FormatNumber(rowC("IVA"), 2))
        dtHead.Rows.Add("Total", FormatNumber(rowC("Total"), 2))
        dtHead.Rows.Add("Pedido / Mov", rowC("PedidoMov").ToString.Trim)
        ' Cancellation rows appear only when they have data, so the number of header rows varies
        ' from document to document.
        If sFechaCanc <> "" Then dtHead.Rows.Add("Fecha Cancelación", sFechaCanc)
        If rowC("RazonCancelacion").ToString.Trim <> "" Then
            dtHead.Rows.Add("Razón Cancelación", rowC("RazonCancelacion").ToString.Trim)
        End If

        ' The grid has no parent yet, so without its own BindingContext the binding would not
        ' generate the columns that the next lines index.
        gHead.BindingContext = New BindingContext
        gHead.DataSource = dtHead

        ' Column 0 is Campo and column 1 is Valor, in the order they were added to dtHead.
        gHead.Columns(0).Width = 130
        gHead.Columns(0).DefaultCellStyle.Font = New Font("Segoe UI", 8.5, FontStyle.Bold)
        gHead.Columns(0).DefaultCellStyle.BackColor = Color.WhiteSmoke
        gHead.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        gHead.Columns(1).DefaultCellStyle.WrapMode = DataGridViewTriState.True

        ' Artículos.
        gItems.BindingContext = New BindingContext
        gItems.DataSource = dtItems

        ' The item result set has no fixed shape, so each formatted column is checked before it is
        ' used.
        If dtItems.Columns.Contains("Cantidad") Then gItems.Columns("Cantidad").DefaultCellStyle.Format = "N2"
        If dtItems.Columns.Contains("Precio") Then gItems.Columns("Precio").DefaultCellStyle.Format = "N2"
        If dtItems.Columns.Contains("Importe") Then gItems.Columns("Importe").DefaultCellStyle.Format = "N2"

        For Each col As DataGridViewColumn In gItems.Columns
            ' Numeric columns are right-aligned so their decimals line up.
            If {"Cantidad", "Precio", "Importe"}.Contains(col.Name) Then
                col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End If
        Next

        ' With the default FillWeight of 100 on the other columns, Descripcion gets about 2.2
        ' times their width.
        If dtItems.Columns.Contains("Descripcion") Then gItems.Columns("Descripcion").FillWeight = 220

        cmd = Nothing
        Exit Sub

NotificarError:
        ' Anything already bound before the failure stays visible, and the title shows the error
        ' text in amber.
        lblTit.Text = Movimiento & "  (error: " & Err.Description & ")"
        lblTit.BackColor = cAmbar

    End Sub

End Class
