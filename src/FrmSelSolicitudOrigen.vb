''' <summary>
''' Shows the requests that could be the source of a surplus amount and returns the one the user
''' picks. The caller sets Importe, FechaDeposito and SolicitudAbierta before showing it. Loading,
''' the refresh button, Enter in the search box and the checkbox each rebuild the grid from
''' Conexiones.COMP_SP_Listar_Solicitudes_Origen with those inputs. Accepting stores the current
''' row's request and requester and closes with OK.
''' </summary>
Public Class FrmSelSolicitudOrigen

    Public Property Importe As Decimal = 0D
    Public Property FechaDeposito As Date = Now.Date
    Public Property SolicitudAbierta As String = ""

    ' Resultado
    Public Property SolicitudSel As String = ""
    Public Property SolicitanteSel As String = ""

    Private Sub FrmSelSolicitudOrigen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
        lblInfo.Text = "Sobrante por " & Format(Importe, "N2") & "   ·   la solicitud abierta aparece marcada como el origen más probable."
        RellenaGrid()
    End Sub

    Private Sub RellenaGrid()
        On Error GoTo L2

        Dim Reg As SqlClient.SqlDataReader
        Dim EsAbierta As Boolean

        ' Rows are cleared first, so each reload replaces the list instead of appending to it.
        Grid.Rows.Clear()
        Cursor = Cursors.WaitCursor

        Reg = Conexiones.COMP_SP_Listar_Solicitudes_Origen(Importe, FechaDeposito, Trim(txtBusca.Text), _
                                  chkSoloExcedente.Checked, 120, SolicitudAbierta)
        ' A Nothing reader leaves the grid empty and restores the cursor without showing a
        ' message.
        If Reg Is Nothing Then
            Cursor = Cursors.Default
            Return
        End If

        Do While Reg.Read
            ' Only a value of 1 marks the open request. That row gets "»" in the first column, a
            ' Honeydew background and a bold font.
            EsAbierta = (CInt(Reg("EsAbierta")) = 1)
            Grid.Rows.Add(New Object() {IIf(EsAbierta, "»", "").ToString, _
                                    Trim(CStr(Reg("Solicitud"))), _
                                    Trim(CStr(Reg("Solicitante"))), _
                                    Format(Reg("Fecha"), "dd/MM/yyyy"), _
                                    Format(CDec(Reg("Monto")), "N2"), _
                                    Trim(CStr(Reg("Estatus"))), _
                                    Trim(CStr(Reg("Tpo_Gasto")))})
            If EsAbierta Then
                Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Honeydew
                Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Bold)
            End If
        Loop
        Reg.Close()
        Reg = Nothing

        ' Highlights the top row. Aceptar reads CurrentRow, not the selection.
        If Grid.Rows.Count > 0 Then Grid.Rows(0).Selected = True
        Cursor = Cursors.Default
        Exit Sub
L2:
        ' Runs after any error in the routine and closes the reader if it is still open.
        If Reg IsNot Nothing AndAlso Not Reg.IsClosed Then Reg.Close()
        Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al listar las solicitudes")
    End Sub

    Private Sub cmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Sub txtBusca_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBusca.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key keeps Enter from also reaching the text box.
            e.SuppressKeyPress = True
            RellenaGrid()
        End If
    End Sub

    Private Sub chkSoloExcedente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSoloExcedente.CheckedChanged
        RellenaGrid()
    End Sub

    Private Sub Grid_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellDoubleClick
        ' A RowIndex of -1 is the header row, so double-clicking the header does nothing.
        If e.RowIndex >= 0 Then Aceptar()
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        Aceptar()
    End Sub

    Private Sub Aceptar()
        If Grid.CurrentRow Is Nothing Then
            MsgBox("Seleccione la solicitud de origen del sobrante.", MsgBoxStyle.Information, "Información")
            Exit Sub
        End If
        ' The ColSolicitud and ColSolicitante names must match the grid columns that receive the
        ' second and third values added in RellenaGrid.
        SolicitudSel = Trim(CStr(Grid.CurrentRow.Cells("ColSolicitud").Value))
        SolicitanteSel = Trim(CStr(Grid.CurrentRow.Cells("ColSolicitante").Value))
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' The caller can detect a cancel from either DialogResult.Cancel or an empty SolicitudSel.
        SolicitudSel = ""
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
