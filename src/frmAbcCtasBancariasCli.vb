''' <summary>
''' Lists, adds and deletes the bank accounts of one customer, or of all customers, for the current
''' company, stored in Cli_CtasBancarias. On load it fills the bank combo, and if a customer id is
''' already set it looks up the name and fills the grid. Adding and deleting run parameterized SQL
''' on the connection from Glb_cnnServer, then call RellenaCtasCli to rebuild the grid from the
''' table. The delete handler depends on the column order that RellenaCtasCli uses: it reads the key
''' from column 0 and the account number from column 4.
''' </summary>
Public Class frmAbcCtasBancariasCli
    Private Sub InsertaCtaBancaria()
        ' Any failure jumps to SQLError and shows a message. The refresh and the clearing of
        ' txtCuenta are skipped, so the typed account stays for a retry.
        On Error GoTo SQLError
        Dim strSql As String
        strSql = ""
        strSql = strSql & " Insert into       "
        strSql = strSql & " Cli_CtasBancarias ("
        strSql = strSql & " id_empresa,         "
        strSql = strSql & " id_banco,         "
        strSql = strSql & " id_cliente,       "
        strSql = strSql & " NoCtaBancaria,    "
        strSql = strSql & " Fum,              "
        strSql = strSql & " id_Usuario)       "
        strSql = strSql & " Values    ("
        strSql = strSql & "@IdEmpresa,"

        strSql = strSql & "@IdBanco,"
        strSql = strSql & " @IdCliente,        "
        strSql = strSql & " @Cuenta,  "
        strSql = strSql & " @Fum,"
        strSql = strSql & " @IdUsuario             "
        strSql = strSql & " )"

        Dim Command As New SqlClient.SqlCommand(strSql, Glb_cnnServer())
        Command.Parameters.AddWithValue("@IdEmpresa", Trim(NetVariables.Glb_Id_Empresa))
        Command.Parameters.AddWithValue("@IdBanco", CboBanco.SelectedValue)
        Command.Parameters.AddWithValue("@IdCliente", Trim(txtId_Cliente.Text))
        Command.Parameters.AddWithValue("@Cuenta", Trim(txtCuenta.Text))
        ' The timestamp is sent as text in year/month/day 24-hour form, so the server converts it
        ' to the column's type.
        Command.Parameters.AddWithValue("@Fum", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"))
        Command.Parameters.AddWithValue("@IdUsuario", Trim(NetVariables.Glb_Usuario))
        Command.ExecuteNonQuery()

        ' Runs only after a successful insert, so the new row shows in the grid before the input
        ' box is cleared.
        Call RellenaCtasCli()
        txtCuenta.Text = ""
        Exit Sub
SQLError:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( InsertaCuenta )")
    End Sub
    Private Sub EliminaCuenta(IdCuenta As Integer)

        ' On error, both the success message and the grid refresh are skipped.
        On Error GoTo SQLError
        Dim strSql As String

        strSql = ""
        strSql = strSql & " Delete Cli_CtasBancarias "
        ' Filtering by company as well as by account id means an id from another company deletes
        ' nothing.
        strSql = strSql & "Where  Id_Empresa = @IdEmpresa"
        strSql = strSql & " and id_ctabancaria   = @IdCuenta"

        Dim Command As New SqlClient.SqlCommand(strSql, Glb_cnnServer())
        Command.Parameters.AddWithValue("@IdEmpresa", Trim(NetVariables.Glb_Id_Empresa))
        Command.Parameters.AddWithValue("@IdCuenta", IdCuenta)
        Command.ExecuteNonQuery()
        MsgBox("Cuenta eliminada correctamente", MsgBoxStyle.Information, "Eliminacion de Cuenta Bancaria de Cliente")
        Call RellenaCtasCli()
        Exit Sub
SQLError:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( EliminaContacto )")
    End Sub

    Private Sub btnAgregarCta_Click(sender As Object, e As EventArgs) Handles btnAgregarCta.Click
        Call InsertaCtaBancaria()
    End Sub

    Private Sub btnEliminarCta_Click(sender As Object, e As EventArgs) Handles btnEliminarCta.Click
        ' With no rows there is no CurrentCell, so the code below could not read a selected row.
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        ' The title shows the account number from column 4. On Yes, the id in column 0 is
        ' converted to Integer when passed to EliminaCuenta.
        If MsgBox("Deseas eliminar la cuenta bancaria seleccionada?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Cuenta Bancaria " & Grid.Rows(Grid.CurrentCell.RowIndex).Cells(4).Value & " del Cliente " & txtId_Cliente.Text) = MsgBoxResult.Yes Then
            'Elimina y Actualiza Grid
            Call EliminaCuenta(Grid.Rows(Grid.CurrentCell.RowIndex).Cells(0).Value)
        End If
    End Sub

    Private Sub frmAbcCtasBancariasCli_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call pubRellenarCbos(CboBanco, "Bancos", "Id", "Id_Banco", False, True)
        If txtId_Cliente.Text.Trim.Length > 0 Then
            ' Calls the LostFocus handler directly, so a customer id preset before opening still
            ' gets its name filled in.
            Call txtId_Cliente_LostFocus(sender, e)
            Call RellenaCtasCli()
        End If
    End Sub

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        Call RellenaCtasCli()
    End Sub

    Private Sub RellenaCtasCli()
        On Error GoTo SQLError

        Dim Sql As String = ""
        Sql = ""
        Sql = Sql & " Select C1.id_CtaBancaria,     "
        Sql = Sql & " B.Nombre As NombreBanco,      "
        Sql = Sql & " NoCtaBancaria,            "
        Sql = Sql & " C.Nombre As NomCliente,   "
        Sql = Sql & " C.Id_cliente,     "
        Sql = Sql & " C1.Fum ,          "
        Sql = Sql & " C1.Id_usuario     "
        Sql = Sql & " from Cli_CtasBancarias C1 inner join Bancos   B on C1.Id_Banco  =  B.Id     "
        Sql = Sql & "                           inner join Clientes C on  C.Id_cliente = C1.Id_cliente   "
        Sql = Sql & " where C1.Id_Empresa = @IdEmpresa"
        ' With an empty customer id the filter is left out, and the grid shows every account of
        ' the company. The same test decides whether @IdCliente is added, so the SQL text and its
        ' parameters stay in step.
        If txtId_Cliente.Text.Length > 0 Then Sql = Sql & " and C1.Id_Cliente = @IdCliente"

        ' Cleared before querying so a refresh doesn't duplicate rows. If the query fails, the
        ' grid stays empty.
        Grid.Rows.Clear()
        Dim Cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer())
        ' A Nothing company id is sent as an empty string, which matches no rows rather than
        ' failing.
        Cmd.Parameters.AddWithValue("@IdEmpresa", If(Glb_Id_Empresa, ""))
        If txtId_Cliente.Text.Length > 0 Then Cmd.Parameters.AddWithValue("@IdCliente", txtId_Cliente.Text.Trim)
        Dim Rs As SqlClient.SqlDataReader
        Rs = Cmd.ExecuteReader

        If Rs.HasRows Then
            While Rs.Read
                ' Column order is 0 key, 1 customer id, 2 customer name, 3 bank, 4 account number,
                ' 5 Fum, 6 user.
                Grid.Rows.Add(Rs.Item("id_CtaBancaria"), Trim(Rs.Item("Id_cliente")), Trim(Rs.Item("NomCliente")), Trim(Rs.Item("NombreBanco")), Trim(Rs.Item("NoCtaBancaria")), Trim(Rs.Item("Fum")), Trim(Rs.Item("Id_usuario")))
            End While
        End If
        ' The connection is shared, so the reader is closed here so that later commands can run on
        ' it.
        Rs.Close()
        Rs = Nothing

        Exit Sub
SQLError:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (RellenaLimitesCredito)")
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdRegresar.Click
        Me.Close()
    End Sub

    Private Sub txtId_Cliente_LostFocus(sender As Object, e As EventArgs) Handles txtId_Cliente.LostFocus
        ' Lookup errors are ignored, and the name box then takes whatever
        ' NetVariables.Glb_NombreCliente already holds.
        On Error Resume Next
        If txtId_Cliente.Text.Trim.Length > 0 Then
            Call CLI_SP_TraerDatosxCliente(txtId_Cliente.Text)
            txtNomCliente.Text = NetVariables.Glb_NombreCliente
        End If
    End Sub


End Class
