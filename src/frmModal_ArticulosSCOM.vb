' Edits a list of articles (code and name) for category 2, loaded into the grid by
' ConsultasComisiones when the form opens. Rows are added through a selection dialog that returns
' its choice in global variables. On accept, the whole grid is sent back as a two-column string
' table. A background worker can show a loading dialog that closes when progress 100 is reported.
Imports System.ComponentModel

Public Class frmModal_ArticulosSCOM
    Private _consComisiones As ConsultasComisiones
    Private _modalInicio As New frm_modalCargando

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Control.CheckForIllegalCrossThreadCalls = False
        ' Shown modally, so the worker thread stays blocked here until ProgressChanged closes the
        ' dialog.
        _modalInicio.ShowDialog()
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        If e.ProgressPercentage = 100 Then
            Control.CheckForIllegalCrossThreadCalls = False
            _modalInicio.Close()
        End If
    End Sub

    Private Sub frmModal_ArticulosSCOM_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        _consComisiones = New ConsultasComisiones
        ' The same category 2 is passed to Agregar_Exlusiones on accept.
        _consComisiones.CargarExcl(dgv_grid, 2)
    End Sub

    Private Sub btn_cancelar_Click(sender As Object, e As System.EventArgs) Handles btn_cancelar.Click
        Me.Close()
    End Sub

    Private Sub btn_eliminar_Click(sender As System.Object, e As System.EventArgs) Handles btn_eliminar.Click
        ' Only removes when exactly one row is selected; with none or several selected, nothing
        ' happens.
        If dgv_grid.SelectedRows.Count = 1 Then
            dgv_grid.Rows.RemoveAt(dgv_grid.SelectedRows(0).Index)
        End If
    End Sub

    Private Sub btn_agregar_Click(sender As System.Object, e As System.EventArgs) Handles btn_agregar.Click
        Dim _sel As New frmSelArticulo()

        _sel.ShowDialog()

        ' In VB, comparing a String to Nothing with = is also true for an empty string, so either
        ' blank value skips the add.
        If Glb_Articulo = Nothing Or Glb_NombreArticulo = Nothing Then
        Else
            If Glb_Articulo.Length >= 1 And Glb_NombreArticulo.Length >= 1 Then
                For Each row As DataGridViewRow In dgv_grid.Rows
                    ' The duplicate check compares only the code cell.
                    If row.Cells(0).Value.ToString = Glb_Articulo Then
                        MsgBox("Este articulo ya se encuentra en la lista")
                        Return
                    End If
                Next
                dgv_grid.Rows.Add(Glb_Articulo, Glb_NombreArticulo)
            End If
        End If
    End Sub

    Private Sub btn_aceptar_Click(sender As System.Object, e As System.EventArgs) Handles btn_aceptar.Click
        On Error GoTo cancelado

        Dim _dt As New DataTable
        _dt.Columns.Add(New DataColumn("col1_TT", GetType(String)))
        _dt.Columns.Add(New DataColumn("col2_TT", GetType(String)))

        ' Every grid row is copied; a cell whose Value is Nothing raises in ToString and jumps to
        ' cancelado.
        For Each x As DataGridViewRow In dgv_grid.Rows
            _dt.Rows.Add(x.Cells(0).Value.ToString, x.Cells(1).Value.ToString)
        Next

        Dim resultado As Integer = _consComisiones.Agregar_Exlusiones(_dt, 2)

        ' A result of 1 leaves the form open without a message.
        If resultado = 1 Then
            Return
        Else
            MsgBox("Factores agregados con éxito.")
            Me.Close()
        End If
        Return
cancelado:
        ' Reporting 100 makes ProgressChanged close the loading dialog.
        BackgroundWorker1.ReportProgress(100)
        MsgBox(Err.Description & " Error el el formato de las celdas. ", , "Error ")

    End Sub
End Class
