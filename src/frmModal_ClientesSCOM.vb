''' <summary>
''' Edits a grid of client id and name pairs and saves them as exclusions through
''' ConsultasComisiones. On load, CargarExcl fills the grid, using the same argument 1 that the save
''' passes to Agregar_Exlusiones. Adding opens frmSelCliente and reads the pick from Glb_IdCliente
''' and Glb_NombreCliente. Accepting saves every grid row and closes the form only when the save
''' reports success.
''' </summary>
Public Class frmModal_ClientesSCOM

    Dim _consComisiones As ConsultasComisiones
    Dim _modalInicio As New frm_modalCargando
    ' What Agregar_Exlusiones returns when the exclusions were saved (it returns 1 on an error).
    Private Const ResultUpd As Integer = 0

    Private Sub btn_cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancelar.Click
        Me.Close()
    End Sub

    Private Sub btn_eliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_eliminar.Click
        If dgv_grid.SelectedRows.Count = 1 Then
            dgv_grid.Rows.RemoveAt(dgv_grid.SelectedRows(0).Index)
        End If
    End Sub

    Private Sub btn_aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_aceptar.Click
        On Error GoTo Error_row
        Dim _dtcoex As New DataTable

        _dtcoex.Columns.Add(New DataColumn("col1_TT", GetType(String)))
        _dtcoex.Columns.Add(New DataColumn("col2_TT", GetType(String)))

        ' Each row becomes an (id, name) pair of strings; a cell whose Value is Nothing makes
        ' ToString fail, which jumps to Error_row before anything is saved.
        For Each row As DataGridViewRow In dgv_grid.Rows
            _dtcoex.Rows.Add(row.Cells(0).Value.ToString, row.Cells(1).Value.ToString)
        Next

        If _consComisiones.Agregar_Exlusiones(_dtcoex, 1) = ResultUpd Then

            MsgBox("Factores agregados con éxito.")
            Me.Close()

        End If
        Exit Sub

Error_row:
        ' Progress 100 is the value ProgressChanged waits for to close the loading dialog.
        BackgroundWorker1.ReportProgress(100)
        MsgBox(Err().Description & " Error el el formato de las celdas. ", , "Error ")
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Lets the worker thread show the dialog without the cross-thread check throwing.
        Control.CheckForIllegalCrossThreadCalls = False
        _modalInicio.ShowDialog()
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        If e.ProgressPercentage = 100 Then

            Control.CheckForIllegalCrossThreadCalls = False
            _modalInicio.Close()
        End If
    End Sub

    Private Sub btn_agregar_Click(sender As Object, e As EventArgs) Handles btn_agregar.Click
        Dim _modclientes = New frmSelCliente
        _modclientes.ShowDialog()

        ' In Visual Basic, a string compared with Nothing also matches "", so an empty id or name
        ' adds nothing.
        If Glb_IdCliente = Nothing Or Glb_NombreCliente = Nothing Then
        Else
            If Glb_IdCliente.Length >= 1 And Glb_NombreCliente.Length >= 1 Then

                For Each row As DataGridViewRow In dgv_grid.Rows
                    ' Duplicates are detected by id only, in column 0; a matching name under
                    ' another id is still added.
                    If row.Cells(0).Value.ToString = Glb_IdCliente Then
                        MsgBox("Este cliente ya se encuentra en la lista")
                        Exit Sub
                    End If
                Next

                dgv_grid.Rows.Add(Glb_IdCliente, Glb_NombreCliente)

            End If
        End If
    End Sub

    Private Sub frmModal_ClientesSCOM_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _consComisiones = New ConsultasComisiones
        _consComisiones.CargarExcl(dgv_grid, 1)
    End Sub
End Class
