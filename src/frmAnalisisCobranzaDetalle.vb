' Shows a read-only detail grid for a collections analysis and, on double-click, opens a second
' dialog with one receivable document. The first form passes its eight string parameters unchanged
' to Conexiones.RPT_SP_ANALISIS_COB_DETALLE, copies the reader into a DataTable and binds it to
' the grid. Binding then triggers column formatting and row highlighting. A double-clicked row
' supplies a folio and a company to frmDocumentoCxCDet, which reads up to four result sets from
' Conexiones.RPT_SP_DOCUMENTO_DETALLE and lays out a header panel, a main grid and an optional
' concepts grid. Both dialogs load their data inside the constructor and report any error in a
' message box.
Option Explicit On

Imports System.Data.SqlClient

Public Class frmAnalisisCobranzaDetalle

    ' Parámetros de la consulta de detalle
    Private ReadOnly _q, _valor, _dia, _empresa, _fini, _ffin, _suc, _interco As String

    ''' <summary>
    ''' Stores the query parameters, builds the layout in code and loads the data before returning,
    ''' so the caller gets a filled form ready for ShowDialog.
    ''' </summary>
    Sub New(ByVal titulo As String, ByVal q As String, ByVal valor As String,
            ByVal dia As String, ByVal empresa As String, ByVal fini As String,
            ByVal ffin As String, ByVal suc As String, ByVal interco As String)
        _q = q : _valor = valor : _dia = dia : _empresa = empresa
        _fini = fini : _ffin = ffin : _suc = suc : _interco = interco

        Text = titulo
        Width = 1080 : Height = 620
        StartPosition = FormStartPosition.CenterParent
        ShowInTaskbar = False

        Dim pnl As New Panel With {.Dock = DockStyle.Top, .Height = 34}
        Dim lbl As New Label With {.Text = titulo, .Font = New Font("Segoe UI", 10, FontStyle.Bold),
                                   .AutoSize = True, .Left = 10, .Top = 8}
        ' Se ancla a la derecha para que siga visible al redimensionar.
        BtnExcelDet = New Button With {.Text = "Exportar a Excel", .Width = 140, .Height = 26,
                                       .Top = 4, .Anchor = AnchorStyles.Top Or AnchorStyles.Right}
        BtnExcelDet.Left = ClientSize.Width - 155  ' 140 de ancho + 15 de margen derecho
        pnl.Controls.Add(lbl) : pnl.Controls.Add(BtnExcelDet)

        Grid = New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True,
                                      .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
                                      .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill,
                                      .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
        ' Fondo blanco
        Me.BackColor = Color.White
        pnl.BackColor = Color.White
        ' Estilo común del grid
        frmAnalisisCobranza.EstiloGrid(Grid)
        ' Pnl is added after Grid, so it docks first and takes the top strip; the Fill grid then
        ' gets whatever space is left.
        Controls.Add(Grid) : Controls.Add(pnl)

        ' This runs last because it needs Grid to exist, and the query runs before the form is
        ' ever shown.
        CargarDatos()
    End Sub

    ' DataReader -> DataTable
    Private Function ReaderToTable(ByVal rs As SqlDataReader) As DataTable
        ' Builds the columns from the reader's names and CLR types, then copies each remaining
        ' row. The reader is left at the end of its current result set, so NextResult can move on.
        ' A repeated column name makes Columns.Add throw, which lands in the caller's error
        ' handler.
        Dim dt As New DataTable
        For i As Integer = 0 To rs.FieldCount - 1
            dt.Columns.Add(rs.GetName(i), rs.GetFieldType(i))
        Next
        While rs.Read()
            ' The array is sized to FieldCount, so GetValues fills every column of the row in
            ' order.
            Dim fila(rs.FieldCount - 1) As Object
            rs.GetValues(fila)
            dt.Rows.Add(fila)
        End While
        Return dt
    End Function

    ''' <summary>
    ''' Any error jumps to xError, which restores the cursor and shows the message; the grid then
    ''' stays unbound.
    ''' </summary>
    Private Sub CargarDatos()
        On Error GoTo xError
        Me.Cursor = Cursors.WaitCursor
        Dim rs As SqlDataReader = Conexiones.RPT_SP_ANALISIS_COB_DETALLE(_q, _valor, _dia, _empresa, _fini, _ffin, _suc, _interco)
        Dim dt = ReaderToTable(rs)
        rs.Close()
        ' Setting DataSource raises DataBindingComplete, which applies the money format and the
        ' row highlighting.
        Grid.DataSource = dt
        Me.Cursor = Cursors.Default
        Exit Sub
xError:
        If rs IsNot Nothing Then rs.Close()
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Detalle")
    End Sub

    ''' <summary>
    ''' Runs after each binding. It checks column types instead of names, so any Decimal or Double
    ''' column the procedure returns is formatted as money.
    ''' </summary>
    Private Sub Grid_DataBindingComplete(ByVal sender As Object,
            ByVal e As DataGridViewBindingCompleteEventArgs) Handles Grid.DataBindingComplete
        ' Montos a 2 decimales y alineados a la derecha
        For Each col As DataGridViewColumn In Grid.Columns
            Dim tipo As Type = col.ValueType
            If tipo Is GetType(Decimal) OrElse tipo Is GetType(Double) Then
                ' C2 uses the current culture's currency symbol with two decimals, so 1234.5 shows
                ' as, say, $1,234.50.
                col.DefaultCellStyle.Format = "C2"
                col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End If
            If col.Name = "empresa" Then
                ' Columna auxiliar (llave interna), no se muestra al usuario
                col.Visible = False
            End If
        Next
        ' Resalta las filas cuyo "Timbrado" empieza con SI
        If Grid.Columns.Contains("Timbrado") Then
            For Each fila As DataGridViewRow In Grid.Rows
                Dim v As Object = fila.Cells("Timbrado").Value
                ' The Nothing and DBNull checks come before CStr so empty cells are skipped.
                ' StartsWith is case-sensitive, so a value starting with "si" is not highlighted.
                If v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso CStr(v).StartsWith("SI") Then
                    fila.DefaultCellStyle.BackColor = Color.MistyRose
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' A RowIndex of -1 means the header row was clicked, and it is ignored.
    ''' </summary>
    Private Sub Grid_CellDoubleClick(ByVal sender As Object,
            ByVal e As DataGridViewCellEventArgs) Handles Grid.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        ' The folio column name varies by query, so the candidates are tried in order. Empresa may
        ' come back as "" if no such column exists.
        Dim folio As String = ColVal(e.RowIndex, "Folio pago", "Folio", "folio")
        Dim empresa As String = ColVal(e.RowIndex, "empresa", "Empresa")
        If folio = "" Then Exit Sub
        Dim frm As New frmDocumentoCxCDet(folio, empresa)
        ' The dialog closes itself when the document is not found, so it is shown only if it is
        ' still usable.
        If Not frm.IsDisposed Then frm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Returns the first listed column that exists and holds a non-null value, trimmed. For
    ''' example, if "Folio pago" exists but is DBNull, "Folio" is tried next. It returns "" when
    ''' none matches.
    ''' </summary>
    Private Function ColVal(ByVal rowIndex As Integer, ByVal ParamArray nombres() As String) As String
        For Each nom As String In nombres
            If Grid.Columns.Contains(nom) Then
                Dim v = Grid.Rows(rowIndex).Cells(nom).Value
                If v IsNot Nothing AndAlso Not IsDBNull(v) Then Return v.ToString.Trim
            End If
        Next
        Return ""
    End Function

    Private Sub BtnExcelDet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnExcelDet.Click
        ' Asks for confirmation first; the wait cursor covers the export call.
        If MsgBox("¿Exportar a Microsoft Excel?", vbYesNo + vbQuestion, "Exportar") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub
End Class

'Detalle de un documento CxC: encabezado + facturas pagadas (pago) o
'pagos aplicados (factura). El encabezado se etiqueta según si es pago o factura.
Public Class frmDocumentoCxCDet
    Inherits Form

    ''' <summary>
    ''' The folio and company that identify the document; both are passed as-is to the stored
    ''' procedure.
    ''' </summary>
    Private ReadOnly _folio As String
    Private ReadOnly _empresa As String

    ''' <summary>
    ''' Cargar runs inside the constructor, so the form is fully built, or already closed, when New
    ''' returns.
    ''' </summary>
    Sub New(ByVal folio As String, ByVal empresa As String)
        _folio = folio : _empresa = empresa
        Text = "Documento " & folio
        Width = 860 : Height = 640
        StartPosition = FormStartPosition.CenterParent
        ShowInTaskbar = False
        Me.BackColor = Color.White
        Cargar()
    End Sub

    '─── Utilidades ──────────────────────────────────────────────────────
    Private Function ReaderToTable(ByVal rs As SqlDataReader) As DataTable
        ' Same conversion as in frmAnalisisCobranzaDetalle: columns from the reader schema, then
        ' each row of the current result set.
        Dim dt As New DataTable
        For i As Integer = 0 To rs.FieldCount - 1
            dt.Columns.Add(rs.GetName(i), rs.GetFieldType(i))
        Next
        While rs.Read()
            Dim fila(rs.FieldCount - 1) As Object
            rs.GetValues(fila)
            dt.Rows.Add(fila)
        End While
        Return dt
    End Function
    'Lee un valor del DataTable de encabezado como cadena; vacía si no hay fila, columna o valor
    Private Function S(ByVal dt As DataTable, ByVal col As String) As String
        ' Reads only row 0, because the header table is expected to hold a single document.
        If dt.Rows.Count = 0 OrElse dt.Columns(col) Is Nothing OrElse IsDBNull(dt.Rows(0)(col)) Then Return ""
        Return dt.Rows(0)(col).ToString.Trim
    End Function
    Private Function D(ByVal dt As DataTable, ByVal col As String) As Decimal
        ' Returns 0 for a missing row, column or DBNull. A value CDec cannot convert raises an
        ' error, which Cargar's handler turns into a message box.
        If dt.Rows.Count = 0 OrElse dt.Columns(col) Is Nothing OrElse IsDBNull(dt.Rows(0)(col)) Then Return 0
        Return CDec(dt.Rows(0)(col))
    End Function

    '─── Carga ───────────────────────────────────────────────────────────
    Private Sub Cargar()
        On Error GoTo xError
        Me.Cursor = Cursors.WaitCursor

        Dim dtEnc As New DataTable
        Dim dtConc As New DataTable
        Dim dtFact As New DataTable
        Dim dtPagos As New DataTable
        ' The result sets are read in a fixed order: header, concepts, invoices paid, payments
        ' applied.
        Dim rs As SqlDataReader = Conexiones.RPT_SP_DOCUMENTO_DETALLE(_folio, _empresa)

        dtEnc = ReaderToTable(rs)
        ' Each NextResult is checked, so when fewer sets come back the remaining tables stay empty
        ' with no columns.
        If rs.NextResult() Then
            dtConc = ReaderToTable(rs)  ' conceptos
        End If
        If rs.NextResult() Then
            dtFact = ReaderToTable(rs)  ' facturas que paga
        End If
        If rs.NextResult() Then
            dtPagos = ReaderToTable(rs)  ' pagos que aplica
        End If
        rs.Close()

        ' With no header row the form closes itself, and the caller's IsDisposed check then skips
        ' ShowDialog.
        If dtEnc.Rows.Count = 0 Then
            Me.Cursor = Cursors.Default
            MsgBox("Documento no encontrado.", vbExclamation, "Detalle")
            Me.Close()
            Exit Sub
        End If

        ' S turns the value into text, so a bit column gives "True" and an integer gives "1".
        ' Anything else, including "", counts as false.
        Dim esPago As Boolean = (S(dtEnc, "es_pago") = "True" OrElse S(dtEnc, "es_pago") = "1")
        Dim conciliado As Boolean = (S(dtEnc, "conciliado") = "True" OrElse S(dtEnc, "conciliado") = "1")
        Dim pagado As Boolean = (S(dtEnc, "pagado") = "True" OrElse S(dtEnc, "pagado") = "1")

        '─── Panel superior de encabezado ────────────────────────────────
        Dim pnl As New Panel With {.Dock = DockStyle.Top, .Height = 168,
                                   .Padding = New Padding(10), .BackColor = Color.White}
        ' Each row is 22 px apart: rows sit at y = 8, 30, 52, 74, 96 and 118, and the UUID row at
        ' 140 still fits in the 168 px panel.
        Dim y As Integer = 8
        AddLine(pnl, "Cliente:", S(dtEnc, "cliente"), y) : y += 22
        AddLine(pnl, "Empresa / Suc:", S(dtEnc, "empresa") & " / " & S(dtEnc, "sucursal"), y)
        ' AddLine and AddLine2 share the same y, filling the left and right halves of one row; y
        ' advances only after the right half.
        AddLine2(pnl, "Vendedor:", If(S(dtEnc, "vendedor") <> "", S(dtEnc, "vendedor"), "—"), y) : y += 22
        AddLine(pnl, "Tipo:", S(dtEnc, "tipo_documento") & If(S(dtEnc, "metodo_pago") = "", "", " (" & S(dtEnc, "metodo_pago") & ")"), y)
        AddLine2(pnl, "Fecha (sistema):", S(dtEnc, "fecha"), y) : y += 22
        If esPago Then
            'Pago: fecha real de banco y estatus de conciliación
            AddLine(pnl, "Fecha real (banco):", If(S(dtEnc, "fecha_banco") <> "", S(dtEnc, "fecha_banco"), "— (sin banco)"), y)
            AddLine2(pnl, "Conciliado:", If(Not conciliado, "No", "Sí"), y) : y += 22
        Else
            'Factura: vence y estatus (pendiente o pagada)
            AddLine(pnl, "Vence:", S(dtEnc, "vence"), y)
            AddLine2(pnl, "Estatus:", If(Not pagado, "Pendiente", "Pagada"), y) : y += 22
        End If
        ' FormatCurrency follows the current culture, and D returns 0 for missing amounts, so they
        ' show as zero currency.
        AddLine(pnl, "Importe:", FormatCurrency(D(dtEnc, "importe"), 2), y)
        AddLine2(pnl, "IVA:", FormatCurrency(D(dtEnc, "iva"), 2), y) : y += 22
        AddLine(pnl, "Total:", FormatCurrency(D(dtEnc, "total"), 2), y)
        AddLine2(pnl, "Saldo:", FormatCurrency(D(dtEnc, "saldo"), 2), y) : y += 22
        ' The UUID row is only drawn when the value is non-empty, leaving the last row blank
        ' otherwise.
        If S(dtEnc, "uuid") <> "" Then
            AddLine(pnl, "UUID:", S(dtEnc, "uuid"), y)
        End If

        '─── Grid de facturas pagadas o pagos aplicados ─────────────────
        Dim lblDet As New Label With {.Dock = DockStyle.Top, .Height = 22,
                                      .Font = New Font("Segoe UI", 9, FontStyle.Bold),
                                      .Padding = New Padding(10, 4, 0, 0)}
        Dim grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True,
                            .AllowUserToAddRows = False, .RowHeadersVisible = False,
                            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
        frmAnalisisCobranza.EstiloGrid(grid)

        ' The same flag that picks the header labels also picks which table the main grid shows;
        ' the other table is loaded but not displayed.
        If esPago Then
            lblDet.Text = "Facturas que paga este documento"
            grid.DataSource = dtFact
        Else
            lblDet.Text = "Pagos aplicados"
            grid.DataSource = dtPagos
        End If
        ' The panel is added last so it docks first and takes the top strip, the label docks below
        ' it and the Fill grid gets the space left (as in the PPD dialog above).
        Me.Controls.Add(grid)
        Me.Controls.Add(lblDet)
        Me.Controls.Add(pnl)

        '─── Sección de conceptos (solo si el SP los devuelve) ───────────
        If dtConc.Rows.Count > 0 Then
            ' The Fill grid was added first and docks last, so it shrinks to leave room for this
            ' bottom section.
            Dim gridC As New DataGridView With {.Dock = DockStyle.Bottom, .Height = 150,
                                                 .ReadOnly = True, .AllowUserToAddRows = False,
                                                 .RowHeadersVisible = False,
                                                 .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
            frmAnalisisCobranza.EstiloGrid(gridC)
            gridC.DataSource = dtConc

            Dim lblConc As New Label With {.Dock = DockStyle.Bottom, .Height = 22,
                                           .Font = New Font("Segoe UI", 9, FontStyle.Bold),
                                           .Padding = New Padding(10, 4, 0, 0),
                                           .Text = "Conceptos"}
            ' The grid is added after its label so it docks first at the bottom, under the label.
            Me.Controls.Add(lblConc)
            Me.Controls.Add(gridC)
        End If

        Me.Cursor = Cursors.Default
        Exit Sub
' Reached from any failure, including a conversion in D. Controls already added stay on the form.
xError:
        Me.Cursor = Cursors.Default
        If rs IsNot Nothing Then rs.Close()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Detalle de documento")
    End Sub

    'Dos bloques de metadatos en el mismo renglón: izquierda (X=8) y derecha (X=440)
    Private Sub AddLine(ByVal pnl As Panel, ByVal etiqueta As String, ByVal valor As String, ByVal top As Integer)
        ' The left half: a gray caption 120 px wide at x 8 and a bold value from x 128 to 428.
        ' AutoEllipsis trims long text rather than running into the right half at 440.
        pnl.Controls.Add(New Label With {.Text = etiqueta, .Left = 8, .Top = top, .Width = 120, .ForeColor = Color.Gray})
        pnl.Controls.Add(New Label With {.Text = valor, .Left = 128, .Top = top, .Width = 300,
                                         .Font = New Font("Segoe UI", 9, FontStyle.Bold), .AutoEllipsis = True})
    End Sub
    Private Sub AddLine2(ByVal pnl As Panel, ByVal etiqueta As String, ByVal valor As String, ByVal top As Integer)
        ' The right half mirrors the left: caption at 440 and value from 560 to 820, inside the
        ' 860 px form width.
        pnl.Controls.Add(New Label With {.Text = etiqueta, .Left = 440, .Top = top, .Width = 120, .ForeColor = Color.Gray})
        pnl.Controls.Add(New Label With {.Text = valor, .Left = 560, .Top = top, .Width = 260,
                                         .Font = New Font("Segoe UI", 9, FontStyle.Bold), .AutoEllipsis = True})
    End Sub

End Class
