Imports System.Data.SqlClient

''' <summary>
''' Assigns to a sales order stock of an article that is in transit to the branch (transfers in
''' MovtosInvent with status TRANSITO). The caller fills the boxes of the order line; txtOpcion
''' "CAPTURA" lets quantities be assigned, anything else only shows them. Aplicar stores the
''' assignments in ALM_AsignaArtTransito; the caller reloads the order afterwards.
''' </summary>
Public Class frm_AplicaArtTransito

    Private Sub frm_AplicaArtTransito_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The Asignar column is editable and Aplicar is enabled only when txtOpcion, trimmed and
        ' upper-cased, equals "CAPTURA"; e.g. "captura " qualifies.
        Grid.Columns("ColAsignar").ReadOnly = (UCase(Trim(txtOpcion.Text)) <> "CAPTURA")
        cmdAplicar.Enabled = (UCase(Trim(txtOpcion.Text)) = "CAPTURA")
        RellenaGrid()
    End Sub

    Private Sub RellenaGrid()
        On Error GoTo L0
        Dim Sql As String = ""
        ' Each row is one transfer in TRANSITO to this branch that holds the article. Cantidad
        ' sums all of that transfer's lines for the article.
        Sql = Sql & " Select M.Movimiento, M.Fecha, Coalesce(M.Id_SucursalOrigen,'') As Origen, M.Estatus, Sum(D.Cantidad) As Cantidad, "
        ' Asignada is the amount of this article from that transfer already assigned to any order,
        ' or 0 when there is none, so the free amount is Cantidad minus Asignada.
        Sql = Sql & " Coalesce((Select Sum(T.Cantidad) From ALM_AsignaArtTransito T Where T.Id_Empresa = M.Id_Empresa "
        Sql = Sql & "   And T.MovTransito = M.Movimiento And T.Articulo = @Articulo),0) As Asignada "
        Sql = Sql & " From MovtosInvent M Inner Join MovtosInventDet D On M.Movimiento = D.Movimiento "
        Sql = Sql & " Where M.Id_Empresa = @Id_Empresa And M.Id_Sucursal = @Id_Sucursal And M.Estatus = 'TRANSITO' And D.Articulo = @Articulo "
        ' Id_Empresa is in the Group By because the correlated subquery refers to M.Id_Empresa.
        Sql = Sql & " Group By M.Id_Empresa, M.Movimiento, M.Fecha, M.Id_SucursalOrigen, M.Estatus "
        ' Transfers are listed oldest first.
        Sql = Sql & " Order By M.Fecha "
        Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Empresa", "" & Glb_Id_Empresa)
        cmd.Parameters.AddWithValue("@Id_Sucursal", Trim(txtSucursal.Text))
        cmd.Parameters.AddWithValue("@Articulo", Trim(txtArticulo.Text))
        Grid.Rows.Clear()
        Dim Dr As SqlDataReader = cmd.ExecuteReader
        While Dr.Read
            ' The Asignar cell starts at 0. Quantities are shown with two decimals and read back
            ' later with CDec.
            Grid.Rows.Add(Trim(Dr("Movimiento")), Format(Dr("Fecha"), "dd/MM/yyyy"), Trim(Dr("Origen")), Trim(Dr("Estatus")), FormatNumber(Dr("Cantidad"), 2), FormatNumber(Dr("Asignada"), 2), 0)
        End While
        Dr.Close()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error (RellenaGrid)")
    End Sub

    Private Sub cmdAplicar_Click(sender As Object, e As EventArgs) Handles cmdAplicar.Click
        On Error GoTo L0
        ' EndEdit commits a cell still being edited; without it, the last value typed would not be
        ' seen in the loops.
        Grid.EndEdit()
        Dim dTotal As Decimal = 0
        For Each r As DataGridViewRow In Grid.Rows
            ' Val reads the leading number of the text, so an empty or non-numeric cell counts as
            ' 0.
            Dim dAsignar As Decimal = Val("" & r.Cells("ColAsignar").Value)
            ' e.g. Cantidad 10 and Asignada 4 leave 6 free, so assigning 7 or -1 is refused.
            Dim dLibre As Decimal = CDec(r.Cells("ColCantidad").Value) - CDec(r.Cells("ColAsignada").Value)
            ' All rows are checked in this first loop before any insert, so one bad row stops the
            ' whole apply with nothing written.
            If dAsignar < 0 Or dAsignar > dLibre Then
                MsgBox("La cantidad a asignar del movimiento " & r.Cells("ColMovimiento").Value & " debe estar entre 0 y " & FormatNumber(dLibre, 2), MsgBoxStyle.Exclamation, "Asignar Pedidos en Transito")
                Exit Sub
            End If
            dTotal += dAsignar
        Next
        ' At least some quantity must be entered across all rows before anything is stored.
        If dTotal <= 0 Then
            MsgBox("No hay cantidades por asignar", MsgBoxStyle.Exclamation, "Asignar Pedidos en Transito")
            Exit Sub
        End If
        ' The total across transfers may not exceed the order's pending quantity; e.g. 3 + 4 = 7
        ' against 5 pending is refused.
        If dTotal > Val(txtPorCubrir.Text) Then
            MsgBox("La cantidad asignada (" & FormatNumber(dTotal, 2) & ") excede la cantidad por cubrir (" & txtPorCubrir.Text & ")", MsgBoxStyle.Exclamation, "Asignar Pedidos en Transito")
            Exit Sub
        End If
        For Each r As DataGridViewRow In Grid.Rows
            Dim dAsignar As Decimal = Val("" & r.Cells("ColAsignar").Value)
            ' Rows with 0 are skipped, so one row is inserted for each transfer that was given a
            ' positive quantity.
            If dAsignar <= 0 Then Continue For
            ' GetDate() stamps each row with the server's time, and Id_Usuario records the session
            ' user.
            Dim cmd As New SqlCommand("Insert Into ALM_AsignaArtTransito (Id_Empresa, Id_Sucursal, Pedido, Articulo, MovTransito, Cantidad, Id_Usuario, Fum) " &
                                      "Values (@Id_Empresa, @Id_Sucursal, @Pedido, @Articulo, @MovTransito, @Cantidad, @Id_Usuario, GetDate())", Glb_cnnServer)
            cmd.Parameters.AddWithValue("@Id_Empresa", "" & Glb_Id_Empresa)
            cmd.Parameters.AddWithValue("@Id_Sucursal", Trim(txtSucursal.Text))
            cmd.Parameters.AddWithValue("@Pedido", Trim(txtPedido.Text))
            cmd.Parameters.AddWithValue("@Articulo", Trim(txtArticulo.Text))
            cmd.Parameters.AddWithValue("@MovTransito", Trim("" & r.Cells("ColMovimiento").Value))
            cmd.Parameters.AddWithValue("@Cantidad", dAsignar)
            cmd.Parameters.AddWithValue("@Id_Usuario", Glb_Usuario)
            cmd.ExecuteNonQuery()
        Next
        MsgBox("Se asignaron " & FormatNumber(dTotal, 2) & " del articulo " & Trim(txtArticulo.Text) & " al pedido " & Trim(txtPedido.Text), MsgBoxStyle.Information, "Asignar Pedidos en Transito")
        Me.DialogResult = DialogResult.OK
        Me.Close()
        Exit Sub
L0:
        ' On an error the message is shown and the dialog stays open without an OK result.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error (Aplicar)")
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
