''' <summary>
''' Edits a grid of vendors (id, name) saved as exclusions of kind 3 through ConsultasComisiones.
''' Loading fills the grid with CargarExcl. Adding opens frmSelVendedor and reads the pick from
''' NetVariables, refusing ids already listed. Accepting copies every row into a two-column
''' DataTable for Agregar_Exlusiones. BackgroundWorker1 shows a loading modal that closes when
''' progress 100 is reported.
''' </summary>
Public Class frmModal_VendedoresSCOM
    Dim _consComisiones As ConsultasComisiones
    Dim _modalInicio As frm_modalCargando = New frm_modalCargando
    Private Sub btn_agregar_Click(sender As Object, e As EventArgs) Handles btn_agregar.Click
        Dim frmSelVendedor = New frmSelVendedor()
        frmSelVendedor.ShowDialog()
        ' The selector returns its choice through the shared NetVariables fields, and both id and
        ' name must be non-empty.
        If NetVariables.sId_VendedorSel.Length >= 1 And NetVariables.sNombre_VendedorSel.Length >= 1 Then
            For Each dgvr As DataGridViewRow In dgv_grid.Rows
                ' Duplicates are detected by matching the id text in column 0.
                If dgvr.Cells(0).Value.ToString() = NetVariables.sId_VendedorSel Then
                    MsgBox("Este vendedor ya se encuentra en la lista")
                    Exit Sub
                End If
            Next

            dgv_grid.Rows.Add(NetVariables.sId_VendedorSel, NetVariables.sNombre_VendedorSel)
        End If


    End Sub

    Private Sub btn_eliminar_Click(sender As Object, e As EventArgs) Handles btn_eliminar.Click
        If dgv_grid.SelectedRows.Count = 1 Then
            dgv_grid.Rows.RemoveAt(dgv_grid.SelectedRows(0).Index)
        End If
    End Sub


    Private Sub btn_cancelar_Click(sender As Object, e As EventArgs) Handles btn_cancelar.Click
        Me.Close()
    End Sub

    Private Sub btn_aceptar_Click(sender As Object, e As EventArgs) Handles btn_aceptar.Click
        On Error GoTo ErrorHandler
        Dim dtExclusionesManuales As DataTable = New DataTable()
        ' Column order matches the grid cells, so cell 0 goes to col1_TT and cell 1 goes to
        ' col2_TT.
        dtExclusionesManuales.Columns.Add(New DataColumn("col1_TT", GetType(String)))
        dtExclusionesManuales.Columns.Add(New DataColumn("col2_TT", GetType(String)))
        For Each dgvr As DataGridViewRow In dgv_grid.Rows
            dtExclusionesManuales.Rows.Add(dgvr.Cells(0).Value.ToString(), dgvr.Cells(1).Value.ToString())
        Next

        ' A result of 1 leaves the form open with no success message.
        If _consComisiones.Agregar_Exlusiones(dtExclusionesManuales, 3) = 1 Then
            Exit Sub
        End If

        MsgBox("Factores agregados con éxito.")
        Me.Close()
        Exit Sub
ErrorHandler:
        ' Progress 100 makes ProgressChanged close the loading modal.
        BackgroundWorker1.ReportProgress(100)
        MsgBox(Err().Description & " Error el el formato de las celdas. ", MsgBoxStyle.OkOnly, "Error ")
    End Sub

    Private Sub frmModal_VendedoresSCOM_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _consComisiones = New ConsultasComisiones
        _consComisiones.CargarExcl(dgv_grid, 3)
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Turns off cross-thread checks so the modal can be shown from the worker thread.
        Control.CheckForIllegalCrossThreadCalls = False
        _modalInicio.ShowDialog()
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        If (e.ProgressPercentage = 100) Then
            Control.CheckForIllegalCrossThreadCalls = False
            _modalInicio.Close()
        End If
    End Sub
End Class
