' Lets the user pick a rebate contract, a YYYYMM period and a branch, lists that contract's
' claimed invoices, and lets the user attach or view a signed-invoice image for each one. On load,
' the branch and rebate combos are filled first, then the rebate's date range is read, then the
' grid is filled. AsignaFechasPeriodo writes the fechainicio/fechafin fields that CalcularPeriodo
' consumes to build the period list. RellenarGridFacturas reads the rebate field and the period
' and branch combos. The grid's button columns send cell clicks to the upload or the view path.
Imports System.ComponentModel
Public Class frmFacturasFirmadasXRebate
    Dim rbtCargado As Boolean = False
    Dim rebate As String = ""
    Private Sub frmFacturasFirmadasXRebate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pubRellenarCboSucursales(cmbSucursales, True, Glb_TipoSucursales_Clientes)
        Conexiones.pubRellenarCboRebates(cmbRebate)
        ' The flag is set only after the combos are filled, so SelectedIndexChanged events raised
        ' during filling are ignored. The handler is then called by hand to load the dates for the
        ' initial selection.
        rbtCargado = True
        cmbRebate_SelectedIndexChanged(sender, e)
        RellenarGridFacturas()
    End Sub

    Dim fechainicio As Date
    Dim fechafin As Date
    ''' <summary>
    ''' Lists every month from fechainicio's month to fechafin's month, inclusive, because only the
    ''' 1st of each month is compared. A start on the 15th and an end on the 10th three months later
    ''' gives four entries. The loop advances fechainicio itself, so AsignaFechasPeriodo must reload
    ''' it before any rebuild.
    ''' </summary>
    Sub CalcularPeriodo()
        cmbPeriodo.Items.Clear()
        Do While New Date(Year(fechainicio), Month(fechainicio), 1) <= fechafin
            cmbPeriodo.Items.Add(Year(fechainicio).ToString & Month(fechainicio).ToString("00"))
            fechainicio = fechainicio.AddMonths(1)
        Loop
        ' Defaults to the current month even if that month falls outside the contract range.
        cmbPeriodo.Text = Year(Today).ToString & Month(Today).ToString("00")
    End Sub
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub cmbRebate_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbRebate.SelectedIndexChanged
        If rbtCargado Then
            rebate = cmbRebate.SelectedValue.ToString
            AsignaFechasPeriodo()

        End If
    End Sub
    ''' <summary>
    ''' Reads the selected contract's start and end dates for the current company. With several rows
    ''' the last one wins; with none, the previous dates are kept and the list is rebuilt from them.
    ''' </summary>
    Sub AsignaFechasPeriodo()
        On Error GoTo Error_Handler
        Dim rstRebate As SqlClient.SqlDataReader
        Dim sqlRebate As String
        Dim cmdRebate As SqlClient.SqlCommand

        sqlRebate = "select fechainicio,fechafin from RbtRebates where NumeroContrato=@rebate and id_empresa =@id_empresa"
        cmdRebate = New SqlClient.SqlCommand(sqlRebate, Glb_cnnServer)
        cmdRebate.Parameters.AddWithValue("@rebate", rebate)
        cmdRebate.Parameters.AddWithValue("@id_empresa", Glb_Id_Empresa)
        rstRebate = cmdRebate.ExecuteReader
        Cursor = Cursors.WaitCursor

        If rstRebate.HasRows Then
            While rstRebate.Read
                ' Each value goes through a dd/MM/yyyy string before being converted back to Date.
                fechainicio = Format(rstRebate("fechainicio"), "dd/MM/yyyy")
                fechafin = Format(rstRebate("fechafin"), "dd/MM/yyyy")
            End While
        End If
        CalcularPeriodo()
        Cursor = Cursors.Default
        ' The reader is closed before RellenarGridFacturas runs a new command on the same shared
        ' connection, which matters if that connection allows only one open reader.
        rstRebate.Close()
        rstRebate = Nothing
        Exit Sub
' On any failure, the cursor is restored and the reader is closed if it is open before the message
' is shown.
Error_Handler:
        Cursor = Cursors.Default
        If rstRebate IsNot Nothing AndAlso Not rstRebate.IsClosed Then rstRebate.Close()
        rstRebate = Nothing
        MsgBox(Err.Description, , "Error ( AsignaFechasPeriodo )")
    End Sub
    Private Sub btnConsultaRebateCobrado_Click(sender As Object, e As EventArgs) Handles btnConsultaRebateCobrado.Click
        RellenarGridFacturas()
    End Sub
    ''' <summary>
    ''' Builds the query from the current filters. A blank period drops the period filter, "TODAS"
    ''' drops the branch filter, and the checkbox keeps only invoices with no stored image.
    ''' </summary>
    Sub RellenarGridFacturas()
        On Error GoTo Error_Handler
        Dim rstFacts As SqlClient.SqlDataReader
        Dim sqlFacts As String
        Dim cmdFacts As SqlClient.SqlCommand


        sqlFacts = " select F.movimiento'Factura',F.folio,F.fecha,F.id_sucursal,F.id_cliente,F.nomfac, R.FacturaFirmada 'IMG'"
        sqlFacts += " ,(case when R.FacturaFirmada is  null then 'NO IMG' else 'VER IMG' end)'AccionIMG'  from RbtRebateReclamado R "
        sqlFacts += " Join facturas F on R.Factura=F.movimiento "
        sqlFacts += " where R.NumeroContrato= @rebate"
        If Len(Trim(cmbPeriodo.Text)) > 0 Then
            sqlFacts += " And R.Periodo = @periodo"
        End If
        ' Filtro Sucursal 
        If cmbSucursales.Text <> "TODAS" Then
            sqlFacts = sqlFacts & " and F.id_sucursal =@sucursal"
        End If
        If chkSinImagen.Checked Then
            sqlFacts += " and R.FacturaFirmada is null "
        End If
        sqlFacts += " order by  id_sucursal, fecha, folio "

        cmdFacts = New SqlClient.SqlCommand(sqlFacts, Glb_cnnServer)
        cmdFacts.Parameters.AddWithValue("@rebate", rebate)
        ' All three parameters are always supplied, even when the matching filter was not
        ' appended.
        cmdFacts.Parameters.AddWithValue("@periodo", cmbPeriodo.Text)
        cmdFacts.Parameters.AddWithValue("@sucursal", cmbSucursales.Text)
        rstFacts = cmdFacts.ExecuteReader
        Cursor = Cursors.WaitCursor
        dgvFacturasFirmadas.Rows.Clear()
        If rstFacts.HasRows Then
            While rstFacts.Read
                ' The values must match the grid's column order. The last one is the text of the
                ' upload button.
                dgvFacturasFirmadas.Rows.Add(rstFacts("Factura"), rstFacts("folio"),
                                             Format(rstFacts("fecha"), "dd/MM/yyyy"), rstFacts("id_sucursal"),
                                             rstFacts("id_cliente"), rstFacts("nomfac"), rstFacts("IMG"), rstFacts("AccionIMG"),
                                             "Subir Factura")
            End While

        End If
        Cursor = Cursors.Default
        rstFacts.Close()
        rstFacts = Nothing
        Exit Sub
Error_Handler:
        Cursor = Cursors.Default
        If rstFacts IsNot Nothing AndAlso Not rstFacts.IsClosed Then rstFacts.Close()
        rstFacts = Nothing
        MsgBox(Err.Description, , "Error ( RellenarGridFacturas )")

    End Sub
    Private Sub dgvFacturasFirmadas_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFacturasFirmadas.CellClick
        Dim RowIndex As Integer = e.RowIndex
        Dim imgbin() As Byte
        ' Clicks on header cells have index -1 and are ignored.
        If RowIndex >= 0 And e.ColumnIndex >= 0 Then
            Cursor = Cursors.WaitCursor
            If dgvFacturasFirmadas.Columns(e.ColumnIndex).Name.Trim = "ColSubirImg" Then
                Dim file As New OpenFileDialog()
                file.Filter = "Imagen |*.jpg;*.jpeg;*.png;"

                ' A period is required because the image is stored per contract, invoice and
                ' period.
                If Len(Trim(cmbPeriodo.Text)) = 0 Then
                    MsgBox("Seleccione un periodo", , "Subir Factura")
                ElseIf file.ShowDialog() = DialogResult.OK Then
                    imgFactura.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(file.FileName)))
                    imgFactura.SizeMode = PictureBoxSizeMode.StretchImage
                    Dim Rbt As String = cmbRebate.SelectedValue.ToString
                    Dim move As String = dgvFacturasFirmadas.Rows(RowIndex).Cells("ColFactura").Value
                    ' The period text, such as 202402, is converted implicitly to an integer.
                    Dim per As Integer = cmbPeriodo.Text
                    Dim img() As Byte = VOficina.DameFoto(imgFactura)
                    Conexiones.RBT_Actualiza_Img_Facturas(Rbt, move, per, img)
                    ' The grid is reloaded so the row's NO IMG/VER IMG state reflects the new
                    ' upload.
                    RellenarGridFacturas()

                End If
            End If

            If dgvFacturasFirmadas.Columns(e.ColumnIndex).Name.Trim = "ColVerIMG" Then
                ' This reads the row of CurrentCell, not e.RowIndex.
                Dim AccionIMG As String = dgvFacturasFirmadas.Rows(dgvFacturasFirmadas.CurrentCell.RowIndex).Cells("ColVerIMG").Value.ToString()
                Dim Pathfact As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                If AccionIMG = "VER IMG" Then
                    ' Every view reuses a single Ticket.JPG in the user's Personal folder,
                    ' replacing any earlier copy.
                    Pathfact = IO.Path.Combine(Pathfact, "Ticket.JPG")
                    imgbin = dgvFacturasFirmadas.Rows(dgvFacturasFirmadas.CurrentCell.RowIndex).Cells("ColImg").Value
                    If My.Computer.FileSystem.FileExists(Pathfact) Then
                        My.Computer.FileSystem.DeleteFile(Pathfact)
                        My.Computer.FileSystem.WriteAllBytes(Pathfact, imgbin, True)
                        AbrirEnNavegador(Pathfact)
                    Else
                        My.Computer.FileSystem.WriteAllBytes(Pathfact, imgbin, True)
                        AbrirEnNavegador(Pathfact)
                    End If

                End If
            End If
            Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' For a Win32Exception, the message is shown only for that one error code, and other codes are
    ''' silently dropped. Any other exception always shows its message.
    ''' </summary>
    Sub AbrirEnNavegador(target As String)
        Try
            NetFunciones.AbrirConAplicacion(target)
        Catch ex As Win32Exception
            If ex.ErrorCode = -2147467259 Then
                MessageBox.Show(ex.Message)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
