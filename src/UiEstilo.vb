''' <summary>
''' Applies a fixed light-cyan, Arial 8.25 look to a detail area made of a group box, a toolbar
''' panel and a grid, and provides the layout helpers it uses. The toolbar's controls are lined up
''' by AcomodaEnFila after their fonts change. AjustaAlturaAlContenido sizes a container through the
''' recursive FondoDe. Each public routine ignores any exception, so a failure leaves the remaining
''' settings unapplied without stopping the caller.
''' </summary>
Public Module UiEstilo

    ''' <summary>
    ''' One regular and one bold font instance are shared by every control these routines style.
    ''' </summary>
    Private ReadOnly FuenteERP As New Drawing.Font("Arial", 8.25!, Drawing.FontStyle.Regular)
    Private ReadOnly FuenteERPFuerte As New Drawing.Font("Arial", 8.25!, Drawing.FontStyle.Bold)

    ' =====================================================================
    ' 1) Detalle con estilo clásico ERP
    ' =====================================================================
    Public Sub EstiloDetalleClasico(ByVal frame As GroupBox, ByVal barra As Panel, ByVal grid As DataGridView)
        Try
            If frame IsNot Nothing Then
                frame.BackColor = Color.LightCyan
                frame.ForeColor = Color.Black
                frame.Font = FuenteERPFuerte
            End If

            If barra IsNot Nothing Then
                barra.BackColor = Color.LightCyan
                For Each ctl As Control In barra.Controls
                    ' Labels get the bold font and every other toolbar control the regular one.
                    ctl.Font = If(TypeOf ctl Is Label, FuenteERPFuerte, FuenteERP)
                    If TypeOf ctl Is CheckBox Then
                        ctl.BackColor = Color.Transparent
                        ctl.ForeColor = Color.Black
                    End If
                Next
                ' Runs after the fonts are set, so auto-sized controls are placed by their new
                ' widths.
                AcomodaEnFila(barra)  ' alinea de izquierda a derecha sin columnas fijas
            End If

            If grid IsNot Nothing Then
                grid.Font = FuenteERP
                grid.BackgroundColor = Color.White
                grid.BorderStyle = BorderStyle.Fixed3D
                grid.EnableHeadersVisualStyles = True
                grid.RowHeadersVisible = False
                grid.AllowUserToResizeRows = False
                grid.ColumnHeadersDefaultCellStyle.Font = FuenteERPFuerte
                grid.DefaultCellStyle.BackColor = Color.White
                grid.DefaultCellStyle.ForeColor = Color.Black
                grid.AlternatingRowsDefaultCellStyle.BackColor = Color.White
                ' The row height applies to rows created after this call.
                grid.RowTemplate.Height = 20
            End If
        Catch
        End Try
    End Sub

    ' Acomoda los controles uno tras otro de izquierda a derecha, sin huecos:
    ' el siguiente arranca justo después del ancho real del anterior. Así la
    ' barra se adapta directo a lo capturado (sin columnas fijas ni espacios muertos).
    Public Sub AcomodaEnFila(ByVal barra As Control, Optional ByVal margenIzq As Integer = 6, Optional ByVal separacion As Integer = 16)
        Try
            Dim lista As New List(Of Control)
            For Each c As Control In barra.Controls
                lista.Add(c)
            Next
            ' Controls are taken in their current left-to-right order, not in collection order.
            lista.Sort(Function(a, b) a.Left.CompareTo(b.Left))  ' conserva el orden actual
            Dim x As Integer = margenIzq
            For Each c As Control In lista
                c.Left = x
                ' Centres each control vertically: in a 30-pixel bar, a 21-pixel control gets Top
                ' 4. A control taller than the bar is pinned to 0.
                c.Top = Math.Max(0, (barra.Height - c.Height) \ 2)
                ' With the defaults, the first control starts at 6. If it is 80 wide, the next
                ' starts at 6 + 80 + 16 = 102.
                x = c.Right + separacion
            Next
        Catch
        End Try
    End Sub

    ' Acomoda el alto del control (Panel / FlowLayoutPanel) al contenido envolviéndolo.
    Public Sub AjustaAlturaAlContenido(ByVal cont As Control, Optional ByVal margen As Integer = 12)
        Try
            Dim fondo As Integer = FondoDe(cont, 0)
            ' An empty container yields 0 and keeps its height.
            If fondo > 0 Then cont.Height = fondo + margen
        Catch
        End Try
    End Sub

    Private Function FondoDe(ByVal cont As Control, ByVal desplazamiento As Integer) As Integer
        Dim mx As Integer = 0
        For Each c As Control In cont.Controls
            Dim bottomEnCont As Integer = desplazamiento + c.Bottom
            If bottomEnCont > mx Then mx = bottomEnCont
            If c.Controls.Count > 0 Then
                ' Child positions are relative to their parent, so nested bottoms are shifted by
                ' the parent's Top. A panel at Top 40 whose child ends at 25 gives 65.
                Dim inner As Integer = FondoDe(c, desplazamiento + c.Top)
                If inner > mx Then mx = inner
            End If
        Next
        Return mx
    End Function

End Module
