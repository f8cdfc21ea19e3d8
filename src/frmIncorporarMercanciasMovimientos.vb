Imports torreVio.CreacionCartaPorte

''' <summary>
''' Picks the goods of stored movements (invoices, transfers...) to add to the waybill. The search
''' goes through MovimientosParaImportar; the rows come back with the Cadena and Campo2 keys of the
''' movement table, and FinalizarSeleccion hands the marked ones as "Cadena;Campo2" to the goods tab,
''' which imports them with MovimientosRealizarImportacion.
''' </summary>
Public Class frmIncorporarMercanciasMovimientos

    ''' <summary>
    ''' Raised only by btnFinalizar_Click, and only with at least one item; the form closes as soon
    ''' as the handlers return.
    ''' </summary>
    Public Event FinalizarSeleccion(ByRef movtos As List(Of String))

    ''' <summary>
    ''' Used as both the name and the header of the checkbox column. It is the one column left
    ''' editable, and Seleccionados reads the marks from it.
    ''' </summary>
    Private Const COLUMNA_INCLUIR As String = "Incluir"
    Private _controller As CartaPorteController
    Private _utils As Utils
    ''' <summary>
    ''' Set only at the end of OnLoad, so the combos bound there do not run
    ''' Filtros_SelectedValueChanged while their lists are still being filled.
    ''' </summary>
    Private _cargada As Boolean

    Public Sub New(ByRef controller As CartaPorteController)
        InitializeComponent()
        _controller = controller
        _utils = New Utils
        _cargada = False
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ' "-01" is passed for type, company and branch to get these top-level lists. The same
        ' value is what the later checks treat as no choice made.
        _utils.BindCombobox(cbTipoMovimiento, _controller.FiltrosUsuario(NetVariables.Glb_Usuario, "-01", "-01", "-01", _controller.FILTRO_TIPO_MOVIMIENTO))
        _utils.BindCombobox(cbEmpresa, _controller.FiltrosUsuario(NetVariables.Glb_Usuario, "-01", "-01", "-01", _controller.FILTRO_EMPRESA))
        _utils.LimpiaDesactivaCombobox(cbSucursal)
        _utils.LimpiaDesactivaCombobox(cbFiltroVariable)
        ' The default range runs from the first day of the current month to today. For example, on
        ' the 17th it covers days 1 to 17.
        dtFechaInicio.Value = New Date(Date.Today.Year, Date.Today.Month, 1)
        dtFechaFin.Value = Date.Today
        _cargada = True
    End Sub

    Private Sub Filtros_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbTipoMovimiento.SelectedValueChanged, cbEmpresa.SelectedValueChanged, cbSucursal.SelectedValueChanged
        If Not _cargada Then Exit Sub
        Dim tipo As String = _utils.ObtenValorCombobox(cbTipoMovimiento)
        Dim empresa As String = _utils.ObtenValorCombobox(cbEmpresa)
        ' Only a change of company rebinds the branch list. A change of type or branch keeps the
        ' branches and only recomputes the fourth filter below.
        If sender Is cbEmpresa Then
            If empresa.Equals("-01") Then
                _utils.LimpiaDesactivaCombobox(cbSucursal)
            Else
                _utils.BindCombobox(cbSucursal, _controller.FiltrosUsuario(NetVariables.Glb_Usuario, tipo, empresa, "-01", _controller.FILTRO_SUCURSAL))
            End If
        End If
        ' Read after the possible rebind above, so a company change is seen with its new branch
        ' list.
        Dim sucursal As String = _utils.ObtenValorCombobox(cbSucursal)
        ' The fourth filter list is bound only when type, company and branch all hold a value
        ' other than "-01". Otherwise it is cleared and disabled.
        If tipo.Equals("-01") OrElse empresa.Equals("-01") OrElse sucursal.Equals("-01") Then
            _utils.LimpiaDesactivaCombobox(cbFiltroVariable)
        Else
            _utils.BindCombobox(cbFiltroVariable, _controller.FiltrosUsuario(NetVariables.Glb_Usuario, tipo, empresa, sucursal, _controller.FILTRO_SUCURSALDESTINO_VENDEDOR))
        End If
    End Sub

    ''' <summary>
    ''' The movements already marked are sent with the search, so they stay marked in the result.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim tipo As String = _utils.ObtenValorCombobox(cbTipoMovimiento)
        Dim empresa As String = _utils.ObtenValorCombobox(cbEmpresa)
        ' Only type and company are required. Branch, the fourth filter and the folio go to the
        ' query as they stand.
        If tipo.Equals("-01") OrElse empresa.Equals("-01") Then
            MsgBox("Seleccione el tipo de movimiento y la empresa", MsgBoxStyle.Exclamation, "Error (Búsqueda movimientos)")
            Exit Sub
        End If
        ' Only the Cadena part of each marked item is kept. The marks are read here, before the
        ' grid is rebuilt below, because the rebuild would lose them.
        Dim marcados As New List(Of String)
        For Each mov As String In Seleccionados()
            marcados.Add(mov.Split(";"c)(0))
        Next
        Try
            Dim dt As DataTable = _controller.MovimientosParaImportar(NetVariables.Glb_Usuario, tipo, empresa, _utils.ObtenValorCombobox(cbSucursal),
                                                                     _utils.ObtenValorCombobox(cbFiltroVariable), _utils.ObtenValorTextbox(txtFolio),
                                                                     dtFechaInicio.Value.Date, dtFechaFin.Value.Date, marcados)
            ' The checkbox column is added before the DataTable is bound to the grid.
            _utils.ConfiguraGrid(dgvMovimientos, True)
            Dim incluir As New DataGridViewCheckBoxColumn()
            incluir.Name = COLUMNA_INCLUIR
            incluir.HeaderText = COLUMNA_INCLUIR
            dgvMovimientos.Columns.Add(incluir)
            dgvMovimientos.DataSource = dt
            ' Every bound column is made read-only, so a user can change only the checkbox.
            For Each columna As DataGridViewColumn In dgvMovimientos.Columns
                columna.ReadOnly = Not columna.Name.Equals(COLUMNA_INCLUIR)
            Next
            For Each row As DataGridViewRow In dgvMovimientos.Rows
                ' A row comes back checked when its Cadena was marked before the search. For
                ' example, with marked = {"A1"}, the row whose Cadena is A1 is checked and every
                ' other row is unchecked.
                row.Cells(COLUMNA_INCLUIR).Value = marcados.Contains(row.Cells("Cadena").Value.ToString())
            Next
        Catch ex As Exception
            ' An error from the query or from building the grid is shown as a message, and the
            ' form stays open.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Búsqueda movimientos)")
        End Try
    End Sub

    ''' <summary>
    ''' Returns an empty list before the first search, because the checkbox column exists only after
    ''' btnBuscar_Click builds it. A checkbox cell whose value is Nothing counts as unchecked.
    ''' </summary>
    Private Function Seleccionados() As List(Of String)
        Dim lista As New List(Of String)
        If dgvMovimientos.Columns.Contains(COLUMNA_INCLUIR) Then
            For Each row As DataGridViewRow In dgvMovimientos.Rows
                If CBool(IIf(row.Cells(COLUMNA_INCLUIR).Value Is Nothing, False, row.Cells(COLUMNA_INCLUIR).Value)) Then
                    lista.Add(row.Cells("Cadena").Value.ToString() & ";" & row.Cells("Campo2").Value.ToString())
                End If
            Next
        End If
        Return lista
    End Function

    Private Sub btnFinalizar_Click(sender As Object, e As EventArgs) Handles btnFinalizar.Click
        ' EndEdit commits a checkbox that is still in edit mode, so a mark just clicked is
        ' counted.
        dgvMovimientos.EndEdit()
        Dim movtos As List(Of String) = Seleccionados()
        If movtos.Count = 0 Then
            MsgBox("No se ha seleccionado ningún movimiento", MsgBoxStyle.Exclamation, "Error (Incorporar movimientos)")
            Exit Sub
        End If
        ' movtos is passed ByRef, so a handler may replace the list it receives.
        RaiseEvent FinalizarSeleccion(movtos)
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        ' Closes without raising FinalizarSeleccion, so nothing is handed to the goods tab.
        Me.Close()
    End Sub

End Class
