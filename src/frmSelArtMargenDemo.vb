''' <summary>
''' A picker form that searches an article catalog through ArtCatalogoDemo.Buscar and lists each
''' result in Grid. On load it puts TextoInicial in the search box and runs a first search; after
''' that the search button or Enter runs it again. Each row keeps its ArtInfo in Tag, and Aceptar
''' reads it back into Seleccion with DialogResult OK. Cancel and Escape clear Seleccion and return
''' Cancel. Grid sorting is routed to OrdenaGrid because the price cells mix numbers and text.
''' </summary>
Public Class frmSelArtMargenDemo

#Region "Constructor y limpieza"

    Public Sub New()
        ' El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Builds a read-only, automatically sortable text column. Leaving fmt empty or back at its
    ''' default keeps the column's inherited format and back color.
    ''' </summary>
    Private Function NewCol(name As String, header As String, w As Integer, _
                            Optional align As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft,
                            Optional fmt As String = "", Optional back As Color = Nothing) As DataGridViewTextBoxColumn
        Dim col As New DataGridViewTextBoxColumn
        col.Name = name
        col.HeaderText = header
        col.Width = w
        col.ReadOnly = True
        col.SortMode = DataGridViewColumnSortMode.Automatic
        col.DefaultCellStyle.Alignment = align
        If fmt <> "" Then col.DefaultCellStyle.Format = fmt
        If back <> Nothing Then col.DefaultCellStyle.BackColor = back
        Return col
    End Function

    ''' <summary>
    ''' Walks every instance field by reflection, public or not. It names only controls whose Name
    ''' is still empty, so names set elsewhere are kept; for example, a field "_txtBuscar" becomes
    ''' "txtBuscar".
    ''' </summary>
    Private Sub NombrarControles()
        ' Convencion del proyecto: el Name del control = nombre del campo sin _.
        Dim flags As System.Reflection.BindingFlags = _
            System.Reflection.BindingFlags.Instance _
            Or System.Reflection.BindingFlags.Public _
            Or System.Reflection.BindingFlags.NonPublic
        For Each fi As System.Reflection.FieldInfo In Me.GetType().GetFields(flags)
            Dim c As Control = TryCast(fi.GetValue(Me), Control)
            If c IsNot Nothing AndAlso c.Name = "" Then c.Name = fi.Name.TrimStart("_"c)
        Next
    End Sub

#End Region

#Region "Parametros y resultado"

    ''' <summary>El articulo elegido (Nothing si se cancelo).</summary>
    Public Property Seleccion As ArtCatalogoDemo.ArtInfo = Nothing

    ''' <summary>Texto inicial en el buscador (p. ej. lo que se alcanzo a teclear).</summary>
    Public Property TextoInicial As String = ""

#End Region

#Region "Datos"

    ''' <summary>
    ''' Replaced as a whole on each search, so it always matches the rows currently in Grid.
    ''' </summary>
    Private mResultados As New List(Of ArtCatalogoDemo.ArtInfo)

    ''' <summary>
    ''' The order matters: the box is filled before the first search so the grid matches it, and
    ''' select-all comes last so that typing replaces the initial text.
    ''' </summary>
    Private Sub frmSelArtMargenDemo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblFuente.Text = ArtCatalogoDemo.DescripcionFuente()
        txtBuscar.Text = Me.TextoInicial
        Buscar()
        txtBuscar.Focus()
        txtBuscar.SelectAll()
    End Sub

    ''' <summary>
    ''' Any failure, including a missing column name in Cells(...), ends in the warning box. The
    ''' Finally block puts the cursor back even then, but rows already added stay in the grid.
    ''' </summary>
    Private Sub Buscar()
        Me.Cursor = Cursors.WaitCursor
        Try
            mResultados = ArtCatalogoDemo.Buscar(txtBuscar.Text)
            Grid.Rows.Clear()
            For Each art As ArtCatalogoDemo.ArtInfo In mResultados
                Dim i As Integer = Grid.Rows.Add()
                With Grid.Rows(i)
                    .Tag = art
                    .Cells("ColArt").Value = art.Articulo
                    .Cells("ColDesc").Value = art.Nombre
                    .Cells("ColUni").Value = art.UnidadVta
                    .Cells("ColExist").Value = art.Existencia
                    ' A price of zero or less shows "--", while an empty special price shows a
                    ' blank instead.
                    .Cells("ColPLista").Value = If(art.PrecioLista > 0, CObj(art.PrecioLista), CObj("--"))
                    .Cells("ColPEsp").Value = If(art.PrecioEspecial > 0, CObj(art.PrecioEspecial), CObj(""))
                    .Cells("ColCostoL").Value = If(art.CostoLista > 0, CObj(art.CostoLista), CObj("--"))
                    .Cells("ColCostoP").Value = art.CostoProm
                    ' Shown as a percent with one decimal, so 0.255 appears as 25.5 percent in the
                    ' current culture's format.
                    .Cells("ColMargen").Value = If(art.MargenObjetivo > 0, art.MargenObjetivo.ToString("P1"), "--")
                    ' Rows without a list cost get muted text and a shaded list-cost cell.
                    If art.CostoLista <= 0 Then
                        .DefaultCellStyle.ForeColor = Color.FromArgb(87, 79, 110)
                        .Cells("ColCostoL").Style.BackColor = Color.FromArgb(239, 237, 244)
                    End If
                End With
            Next
            ' If 200 or more articles come back, the label asks the user to narrow the search.
            lblConteo.Text = (mResultados.Count).ToString & " articulo(s)" & _
                If(mResultados.Count >= 200, _
                   "  (se muestran los primeros " & (200).ToString & ", refina la busqueda)", "")
        Catch ex As Exception
            MessageBox.Show("No se pudo consultar el catalogo:" & vbCrLf & ex.Message, _
                            "Buscar articulo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The price and cost columns hold numbers beside the "--" text, which the default sort cannot
    ''' compare, so sorting is handed to OrdenaGrid.
    ''' </summary>
    Private Sub Grid_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs) Handles Grid.SortCompare
        OrdenaGrid(sender, e)
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Buscar()
    End Sub

    Private Sub txtBuscar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBuscar.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marks the Enter key as handled, so it is not passed on to the text box.
            e.SuppressKeyPress = True
            Buscar()
        End If
    End Sub

    Private Sub Grid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellDoubleClick
        ' A double-click on the header row gives RowIndex -1 and is ignored.
        If e.RowIndex >= 0 Then Aceptar()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Aceptar()
    End Sub

    Private Sub Aceptar()
        If Grid.CurrentRow Is Nothing OrElse Grid.CurrentRow.Index < 0 Then
            MessageBox.Show("Selecciona un articulo de la lista.", "Seleccionar Articulo", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The Tag was set when Buscar filled the row.
        Me.Seleccion = CType(Grid.CurrentRow.Tag, ArtCatalogoDemo.ArtInfo)
        ' DialogResult is set before Close so the caller sees OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Seleccion = Nothing
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Catching Escape here makes it cancel no matter which control has focus. Returning True stops
    ''' the key from going any further.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Seleccion = Nothing
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

#End Region

End Class
