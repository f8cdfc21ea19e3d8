''' <summary>
''' Search dialog shared by the waybill tabs. It owns no query: the opening form fills the filters
''' on FormaCargada, rebinds them on FiltroUnoCambio and FiltroDosCambio, fills the grid on
''' Busqueda, describes the current row on Seleccionado, takes the row on Seleccionar, and detaches
''' its handlers on Cerrar.
''' </summary>
Public Class frmModalBusquedaCartaPorte

    ''' <summary>
    ''' Handlers receive the form's own grid, labels, combos and text boxes and configure them
    ''' directly. The dialog reads none of them itself.
    ''' </summary>
    Public Event FormaCargada(ByRef grid As DataGridView, ByRef lblFiltro1 As Label, ByRef cbFiltro1 As ComboBox, ByRef lblFiltro2 As Label, ByRef cbFiltro2 As ComboBox, ByRef lblFiltro3 As Label, ByRef cbFiltro3 As ComboBox, ByRef lblSugerencia As Label, ByRef txtSugerencia As TextBox)
    Public Event FiltroUnoCambio(ByRef lblFiltro1 As Label, ByRef cbFiltro1 As ComboBox, ByRef lblFiltro2 As Label, ByRef cbFiltro2 As ComboBox, ByRef lblFiltro3 As Label, ByRef cbFiltro3 As ComboBox)
    Public Event FiltroDosCambio(ByRef lblFiltro2 As Label, ByRef cbFiltro2 As ComboBox, ByRef lblFiltro3 As Label, ByRef cbFiltro3 As ComboBox)
    Public Event Busqueda(ByRef grid As DataGridView, ByRef cbFiltro1 As ComboBox, ByRef cbFiltro2 As ComboBox, ByRef cbFiltro3 As ComboBox, ByRef txtSugerencia As TextBox)
    Public Event Seleccionado(ByRef grid As DataGridView, ByRef txtSeleccionado As TextBox)
    ''' <summary>
    ''' The form passes itself so the handler can close it or set its result once it has taken the
    ''' row.
    ''' </summary>
    Public Event Seleccionar(ByRef grid As DataGridView, ByRef sender As frmModalBusquedaCartaPorte)
    Public Event Cancelar(ByRef sender As frmModalBusquedaCartaPorte)
    Public Event Cerrar(ByRef sender As frmModalBusquedaCartaPorte)

    ' The filter events are raised only after FormaCargada has run, so binding the lists there
    ' does not reach the handlers half done.
    Private _cargada As Boolean

    ''' <summary>
    ''' titulo is shown as the caption, e.g. "UBICACIONES" or "OPERADOR".
    ''' </summary>
    Public Sub New(ByVal titulo As String)
        InitializeComponent()
        Me.Text = titulo
        _cargada = False
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ' Every raise passes local copies of the control references. A handler that assigns a new
        ' object to a ByRef parameter therefore changes only the local, not the form's control.
        Dim grid As DataGridView = dgvResultados
        Dim lbl1 As Label = lblFiltro1, lbl2 As Label = lblFiltro2, lbl3 As Label = lblFiltro3, lblSug As Label = lblSugerencia
        Dim cb1 As ComboBox = cbFiltro1, cb2 As ComboBox = cbFiltro2, cb3 As ComboBox = cbFiltro3
        Dim txt As TextBox = txtSugerencia
        RaiseEvent FormaCargada(grid, lbl1, cb1, lbl2, cb2, lbl3, cb3, lblSug, txt)
        _cargada = True
    End Sub

    Private Sub cbFiltro1_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbFiltro1.SelectedValueChanged
        If Not _cargada Then Exit Sub
        Dim lbl1 As Label = lblFiltro1, lbl2 As Label = lblFiltro2, lbl3 As Label = lblFiltro3
        Dim cb1 As ComboBox = cbFiltro1, cb2 As ComboBox = cbFiltro2, cb3 As ComboBox = cbFiltro3
        ' A change to the first filter hands all three filters to the handler, so it can rebind
        ' the second and third. FiltroDosCambio receives only the second and third.
        RaiseEvent FiltroUnoCambio(lbl1, cb1, lbl2, cb2, lbl3, cb3)
    End Sub

    Private Sub cbFiltro2_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbFiltro2.SelectedValueChanged
        If Not _cargada Then Exit Sub
        Dim lbl2 As Label = lblFiltro2, lbl3 As Label = lblFiltro3
        Dim cb2 As ComboBox = cbFiltro2, cb3 As ComboBox = cbFiltro3
        RaiseEvent FiltroDosCambio(lbl2, cb2, lbl3, cb3)
    End Sub

    ''' <summary>
    ''' Busqueda is raised on every click with no check of the filters. Any validation is left to
    ''' the handler.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim grid As DataGridView = dgvResultados
        Dim cb1 As ComboBox = cbFiltro1, cb2 As ComboBox = cbFiltro2, cb3 As ComboBox = cbFiltro3
        Dim txt As TextBox = txtSugerencia
        RaiseEvent Busqueda(grid, cb1, cb2, cb3, txt)
    End Sub

    ''' <summary>
    ''' Raised on every selection change, with no check that a row is current.
    ''' </summary>
    Private Sub dgvResultados_SelectionChanged(sender As Object, e As EventArgs) Handles dgvResultados.SelectionChanged
        Dim grid As DataGridView = dgvResultados
        Dim txt As TextBox = txtSeleccionado
        RaiseEvent Seleccionado(grid, txt)
    End Sub

    Private Sub btnSeleccionar_Click(sender As Object, e As EventArgs) Handles btnSeleccionar.Click
        SeleccionaRenglon()
    End Sub

    Private Sub dgvResultados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvResultados.CellDoubleClick
        ' A double-click on the header gives RowIndex -1 and is ignored.
        If e.RowIndex >= 0 Then SeleccionaRenglon()
    End Sub

    ''' <summary>
    ''' The Select button and a double-click on a data row both reach the handler through this one
    ''' path.
    ''' </summary>
    Private Sub SeleccionaRenglon()
        Dim grid As DataGridView = dgvResultados
        Dim frm As frmModalBusquedaCartaPorte = Me
        RaiseEvent Seleccionar(grid, frm)
    End Sub

    ''' <summary>
    ''' The form does not close itself here. Closing is left to the Cancelar handler.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Dim frm As frmModalBusquedaCartaPorte = Me
        RaiseEvent Cancelar(frm)
    End Sub

    ''' <summary>
    ''' Runs however the form is closed, whether by a Seleccionar or Cancelar handler or by the
    ''' window's close box, so Cerrar is always raised once the form closes.
    ''' </summary>
    Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
        MyBase.OnFormClosed(e)
        Dim frm As frmModalBusquedaCartaPorte = Me
        RaiseEvent Cerrar(frm)
    End Sub

End Class
