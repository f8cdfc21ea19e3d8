' Lists suspended customers from the Clientes table, filtered by the text in txtFiltro, along with
' each customer's latest status-change reason. The refresh button runs RellenaGrid. It first calls
' CuentaRegistros to size the Barra control, then reads the matching rows into Grid. Entering or
' clicking a cell copies that row's id, name and status into the globals Glb_IdCliente,
' Glb_NombreCliente and Glb_EstatusCliente. Accepting by button, double-click or Enter closes the
' form and leaves those globals holding the choice.
Imports System.Data.SqlClient

Public Class frmClientesSuspendidos

    ''' <summary>
    ''' Closing clears the filter, the status combo and the rows so the next showing starts empty.
    ''' The selection globals are left untouched so the caller can read them after Close.
    ''' </summary>
    Private Sub frmClientesSuspendidos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        txtFiltro.Text = ""
        cmbEstatus.Text = "TODOS"
        Grid.Rows.Clear()

    End Sub

    Private Sub frmClientesSuspendidos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormateaGrid()
        cmbEstatus.SelectedIndex = 0
        txtFiltro.Focus()
    End Sub

    Private Sub frmClientesSuspendidos_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Resize errors are ignored. The grid takes the height left under FrameOpciones: a
        ' 600-pixel form with a 100-pixel frame gives a 460-pixel grid.
        On Error Resume Next
        Grid.Height = Me.Height - FrameOpciones.Height - 40
    End Sub

    Private Sub FormateaGrid()
        Grid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' Counts the same set RellenaGrid reads, with the same filter text, so the count can serve as
    ''' Barra's maximum.
    ''' </summary>
    Private Function CuentaRegistros() As Integer
        Dim Sql As String = ""
        Sql = Sql & " Select Count(*) As Registros  "
        Sql = Sql & " From Clientes              "
        Sql = Sql & " Where "
        Sql = Sql & " Id_Cliente <> '999999' And Estatus = 'SUSPENDIDO'  "

        ' A blank filter adds no condition. Otherwise it matches names or RFCs containing the
        ' text. Numeric text also matches the exact id, so "123" finds id 123 or any name or RFC
        ' containing 123.
        If Not Trim(txtFiltro.Text) = "" Then
            Sql = Sql & " And (nombre Like '%' + @Filtro + '%'"
            If IsNumeric(Trim(txtFiltro.Text)) Then
                Sql = Sql & " Or Id_cliente = @Filtro"
            End If
            Sql = Sql & " Or RFC Like '%' + @Filtro + '%')"
        End If

        If Not Trim(cmbEstatus.Text) = "TODOS" Then
            Sql = Sql & " And Estatus = @Estatus "
        End If
        Dim cmd As New SqlCommand(Sql, Conexiones.Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Filtro", Trim(txtFiltro.Text))
        cmd.Parameters.AddWithValue("@Estatus", "SUSPENDIDO")
        Return cmd.ExecuteScalar
    End Function

    ''' <summary>
    ''' Builds the list query, sets the form title to the count, then streams rows into Grid while
    ''' advancing Barra.
    ''' </summary>
    Private Sub RellenaGrid()

        On Error GoTo catch_Err

        Dim Sql As String = ""
        Sql = Sql & " Select C.Id_Cliente,C.nombre,C.Rfc,Coalesce(C.Telefono,'')Telefono,C.Estatus,"
        ' Razon is the newest CliCambioEstatus row by fum, or an empty string when the customer
        ' has none, so Trim never receives DBNull.
        Sql = Sql & " Coalesce((select top 1 Razon From CliCambioEstatus E where E.Id_Cliente= C.id_cliente order by fum desc) ,'') as Razon,"
        Sql = Sql & " Coalesce(C.Email,'')Email From Clientes C                   "
        Sql = Sql & " Where "
        Sql = Sql & " C.id_cliente <> '999999' "

        If Not Trim(txtFiltro.Text) = "" Then
            Sql = Sql & " And (C.nombre Like '%' + @Filtro + '%'"
            If IsNumeric(Trim(txtFiltro.Text)) Then
                Sql = Sql & " Or C.Id_cliente = @Filtro"
            End If
            Sql = Sql & " Or C.RFC Like '%' + @Filtro + '%')"
        End If

        ' Only suspended customers are listed, whatever cmbEstatus holds; the count from
        ' CuentaRegistros uses the same set.
        Sql = Sql & " And Estatus = 'SUSPENDIDO' "
        Sql = Sql & " Order By Id_cliente Asc"

        Grid.Rows.Clear()

        Me.Cursor = Cursors.WaitCursor

        Grid.Rows.Clear()

        ' The count runs before the reader opens, because a connection without MARS cannot run
        ' another command while a reader is open on it.
        Dim NumReg As Integer = CuentaRegistros()
        Barra.Maximum = NumReg
        Barra.Value = 0
        Me.Text = NumReg & " Clientes Encontradas"

        Dim cmd As New SqlCommand(Sql, Conexiones.Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Filtro", Trim(txtFiltro.Text))
        Dim rsRelleno As SqlDataReader = cmd.ExecuteReader
        If rsRelleno.HasRows Then
            Me.Cursor = Cursors.WaitCursor
            Dim Renglon As Integer = 0
            While rsRelleno.Read
                ' Values are passed in grid column order, with Email before Estatus, unlike the
                ' SELECT order.
                Grid.Rows.Add(
                              Trim(rsRelleno!Id_Cliente),
                              Trim(rsRelleno!nombre),
                              Trim(rsRelleno!RFC),
                              Trim(rsRelleno!Telefono),
                              Trim(rsRelleno!Email),
                              Trim(rsRelleno!Estatus),
                              Trim(rsRelleno!Razon)
                             )

                ' Renglon is the index of the row just added, which holds because the grid was
                ' cleared first. Any status other than NORMAL is shaded pink.
                If Not Trim(rsRelleno!Estatus) = "NORMAL" Then
                    Grid.Rows(Renglon).DefaultCellStyle.BackColor = Color.LightPink
                End If

                Renglon = Renglon + 1
                Barra.Value = Renglon
            End While
        End If
        Me.Cursor = Cursors.Default
        rsRelleno.Close()
        rsRelleno = Nothing
        Grid.Focus()

        Exit Sub

' Closes the reader if it was opened, restores the cursor and reports the error text.
catch_Err:
        If rsRelleno IsNot Nothing Then rsRelleno.Close()
        Me.Cursor = Cursors.Default
        rsRelleno = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (RellenaGrid)")
    End Sub

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' An empty grid resets the globals to 0 and empty strings. Otherwise the title becomes "id -
    ''' name" for the current row.
    ''' </summary>
    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick
        If Grid.Rows.Count >= 1 Then
            Glb_IdCliente = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColId_Cliente").Value.ToString)
            Glb_NombreCliente = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Nombre").Value.ToString)
            Glb_EstatusCliente = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value.ToString)
            Me.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColId_Cliente").Value.ToString) & " - " & Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Nombre").Value.ToString)
        Else
            Glb_IdCliente = 0
            Glb_NombreCliente = ""
            Glb_EstatusCliente = ""
        End If

        ' Only a click in the ColEstatus column opens the history dialog, which receives the id
        ' through its txtId_Cliente box.
        If Grid.Columns(Grid.CurrentCell.ColumnIndex).Name = "ColEstatus" And Grid.Rows.Count >= 1 Then
            frmCliHistorialCambioEstatus.txtId_Cliente.Text = Trim(Glb_IdCliente)
            frmCliHistorialCambioEstatus.ShowDialog()
        End If
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' An empty id becomes 0, so the caller sees 0 when nothing was chosen.
        If Len(Glb_IdCliente) = 0 Then
            Glb_IdCliente = 0
        End If
        Me.Close()
    End Sub

    Private Sub Grid_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentDoubleClick
        Call cmdAceptar_Click(sender, e)
    End Sub

    Private Sub Grid_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellEnter
        If Grid.Rows(e.RowIndex).Cells(0).Value Is Nothing Then Exit Sub ' Mono enters the first cell of a row that Rows.Add has not filled yet
        Call Grid_CellContentClick(sender, e)
    End Sub

    Private Sub Grid_KeyDown(sender As Object, e As KeyEventArgs) Handles Grid.KeyDown
        If e.KeyCode = Keys.Enter And Grid.Focused Then Call cmdAceptar_Click(sender, e)
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Reset()
        Me.Close()
    End Sub
End Class
