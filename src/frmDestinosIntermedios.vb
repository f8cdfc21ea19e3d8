Imports torreVio.CreacionCartaPorte

''' <summary>
''' Tab of the intermediate stops of a waybill: the list of stops on the left and, on the right, the
''' stop being edited in an embedded frmUbicacion of type "DI". GuardarModificacion saves that stop.
''' </summary>
Public Class frmDestinosIntermedios

    Private _controller As CartaPorteController
    Private _utils As Utils
    Private _frmUbicacion As frmUbicacion

    Public Sub New(ByRef controller As CartaPorteController)
        InitializeComponent()
        _controller = controller
        _utils = New Utils
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        BindGrid()
    End Sub

    Private Sub BindGrid()
        _utils.ConfiguraGrid(dgvDestinos, True)
        dgvDestinos.ReadOnly = True
        dgvDestinos.DataSource = _controller.DestinosIntermedios()
    End Sub

    Private Function IdUbicacionSeleccionada() As String
        If dgvDestinos.SelectedRows.Count = 0 Then Return String.Empty
        Return dgvDestinos.SelectedRows(0).Cells("IDUbicacion").Value.ToString()
    End Function

    ''' <summary>
    ''' A blank id opens a new stop; otherwise the stored stop is loaded.
    ''' </summary>
    Private Sub MuestraUbicacion(ByVal idUbicacion As String)
        pnlUbicacion.Controls.Clear()
        If _frmUbicacion IsNot Nothing Then _frmUbicacion.Dispose()
        If String.IsNullOrWhiteSpace(idUbicacion) Then
            _frmUbicacion = New frmUbicacion(_controller, "DI", String.Empty)
        Else
            _frmUbicacion = New frmUbicacion(_controller, "DI", idUbicacion, True)
        End If
        _frmUbicacion.TopLevel = False
        _frmUbicacion.FormBorderStyle = FormBorderStyle.None
        _frmUbicacion.Dock = DockStyle.Fill
        pnlUbicacion.Controls.Add(_frmUbicacion)
        _frmUbicacion.Show()
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        MuestraUbicacion(String.Empty)
    End Sub

    Private Sub dgvDestinos_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDestinos.CellDoubleClick
        If e.RowIndex >= 0 Then MuestraUbicacion(IdUbicacionSeleccionada())
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        Dim idUbicacion As String = IdUbicacionSeleccionada()
        If String.IsNullOrWhiteSpace(idUbicacion) Then
            MsgBox("No se ha seleccionado ningún destino", MsgBoxStyle.Exclamation, "Error (Elimina destino)")
            Exit Sub
        End If
        If MsgBox("¿Desea eliminar el destino seleccionado?", MsgBoxStyle.YesNo, "Elimina destino") <> MsgBoxResult.Yes Then Exit Sub
        Dim msg As String = String.Empty
        Try
            Dim result As Boolean = _controller.UbicacionElimina(idUbicacion, msg)
            MsgBox(msg, IIf(result, MsgBoxStyle.Information, MsgBoxStyle.Exclamation), IIf(result, "Éxito (Elimina destino)", "Error (Elimina destino)"))
            If result Then
                pnlUbicacion.Controls.Clear()
                _frmUbicacion = Nothing
                BindGrid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Elimina destino)")
        End Try
    End Sub

    ''' <summary>
    ''' Saves the stop open on the right, through frmUbicacion's own validation, then refreshes the
    ''' list.
    ''' </summary>
    Public Sub GuardarModificacion()
        If _frmUbicacion Is Nothing Then
            MsgBox("No hay ningún destino abierto", MsgBoxStyle.Exclamation, "Error (Guarda destino)")
            Exit Sub
        End If
        _frmUbicacion.Guardar()
        BindGrid()
    End Sub

End Class
