Imports System.Data.SqlClient

''' <summary>
''' Picks the delivery address of a sales order. The caller sets txtId_Cliente, TxtNombreCliente,
''' txtId_Sucursal and txtMovimiento; the customer's addresses come from CLI_DomiciliosReparto and
''' Aceptar writes the one chosen to the order (Facturas.Id_DomicilioReparto).
''' </summary>
Public Class FrmSelDomicilioReparto

    ''' <summary>
    ''' The grid is filled for the customer that the caller set in txtId_Cliente.
    ''' </summary>
    Private Sub FrmSelDomicilioReparto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RellenaGrid()
    End Sub

    Private Sub RellenaGrid()
        On Error GoTo L0
        Dim Sql As String = ""
        Sql = Sql & " Select Id_Domicilio, Coalesce(Domicilio,'') As Domicilio, Coalesce(Colonia,'') As Colonia, "
        Sql = Sql & " Coalesce(Ciudad,'') As Ciudad, Coalesce(CPostal,'') As CPostal, Coalesce(Referencias,'') As Referencias "
        Sql = Sql & " From CLI_DomiciliosReparto Where Id_Empresa = @Id_Empresa And Id_Cliente = @Id_Cliente "
        ' The filter matches anywhere in the street address or the neighbourhood.
        If Trim(txtFiltro.Text) <> "" Then Sql = Sql & " And (Domicilio Like '%' + @Filtro + '%' Or Colonia Like '%' + @Filtro + '%') "
        ' Ordered by id, so the addresses appear in the order of their ids rather than
        ' alphabetically.
        Sql = Sql & " Order By Id_Domicilio "
        Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Empresa", "" & Glb_Id_Empresa)
        cmd.Parameters.AddWithValue("@Id_Cliente", Trim(txtId_Cliente.Text))
        cmd.Parameters.AddWithValue("@Filtro", Trim(txtFiltro.Text))
        ' Rows are cleared before reading, so a query that fails there leaves the grid empty.
        Grid.Rows.Clear()
        Dim Dr As SqlDataReader = cmd.ExecuteReader
        While Dr.Read
            ' The id is stored untrimmed, as the reader returned it, and is passed back unchanged
            ' as @Id_Domicilio.
            Grid.Rows.Add(Dr("Id_Domicilio"), Trim(Dr("Domicilio")), Trim(Dr("Colonia")), Trim(Dr("Ciudad")), Trim(Dr("CPostal")), Trim(Dr("Referencias")))
        End While
        Dr.Close()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error (RellenaGrid)")
    End Sub

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        On Error GoTo L0
        ' Unlike the other pickers, a click with no row selected shows a message.
        If Grid.CurrentRow Is Nothing Then
            MsgBox("Selecciona un domicilio de entrega", MsgBoxStyle.Exclamation, "Domicilio de Entrega")
            Exit Sub
        End If
        ' The dialog itself saves the choice: every Facturas row of the company with this
        ' Movimiento gets the address.
        Dim cmd As New SqlCommand("Update Facturas Set Id_DomicilioReparto = @Id_Domicilio Where Id_Empresa = @Id_Empresa And Movimiento = @Movimiento", Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Domicilio", Grid.CurrentRow.Cells("ColId").Value)
        cmd.Parameters.AddWithValue("@Id_Empresa", "" & Glb_Id_Empresa)
        cmd.Parameters.AddWithValue("@Movimiento", Trim(txtMovimiento.Text))
        cmd.ExecuteNonQuery()
        ' The confirmation follows ExecuteNonQuery and shows even when no row matched.
        MsgBox("Domicilio de entrega asignado al movimiento " & Trim(txtMovimiento.Text), MsgBoxStyle.Information, "Domicilio de Entrega")
        ' OK only after the update; an error goes to L0 and leaves the dialog open.
        Me.DialogResult = DialogResult.OK
        Me.Close()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error (Domicilio de Entrega)")
    End Sub

    Private Sub Grid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellDoubleClick
        ' A double click on a data row saves at once, through the same path as Aceptar,
        ' confirmation included; the header's row index of -1 is ignored.
        If e.RowIndex >= 0 Then cmdAceptar_Click(sender, e)
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Cancel writes nothing to the order.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
