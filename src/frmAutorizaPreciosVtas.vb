' A form that lists sales-price requests joined to their invoices and filters them by request date
' range, optional customer and status. RellenaGrid passes a new command to EstableceSql, which
' adds parameters to that command and returns the query text. RellenaGrid then runs the query and
' fills the grid, colouring each row by status. The customer picker copies shared customer values
' into the text box that feeds the customer filter.
Imports System.Data.SqlClient

Public Class frmAutorizaPreciosVtas

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' The sales-price requests (VtasAutorizaPrecios, written by the orders' price requests) of the
    ''' company's documents, with the status, customer and request dates chosen. Estatus 0 is
    ''' pending, -1 rejected and any other value authorized, as the order forms read it.
    ''' </summary>
    Private Function EstableceSql(ByVal Cmd As SqlCommand) As String
        Dim Sql As String = ""
        Sql = Sql & " Select A.FechaSolicita, F.Folio, A.Concepto, F.Neto, F.Id_Cliente, F.NomFac, F.Rfc, F.TipoDocto, F.TipoCredito,"
        Sql = Sql & " A.Movimiento, F.Fecha, A.Fum, A.Id_Usuario, A.Estatus"
        Sql = Sql & " From VtasAutorizaPrecios A "
        Sql = Sql & " Inner Join Facturas F on A.Movimiento = F.Movimiento "
        Sql = Sql & " Where F.Id_Empresa = @Id_Empresa"
        Cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa)
        ' Both picked days are whole days.
        Sql = Sql & " And A.FechaSolicita >= @FechaIni And A.FechaSolicita <= @FechaFin"
        Cmd.Parameters.AddWithValue("@FechaIni", Pub_FechayHora_Str(DpFechaIni.Value, 1))
        Cmd.Parameters.AddWithValue("@FechaFin", Pub_FechayHora_Str(DpFechaFin.Value, 2))
        ' A blank or all-space customer box adds no condition, so every customer of the company is
        ' listed.
        If txtIdCliente.Text.Trim.Length > 0 Then
            Sql = Sql & " And F.Id_Cliente = @Id_Cliente"
            Cmd.Parameters.AddWithValue("@Id_Cliente", txtIdCliente.Text.Trim)
        End If
        ' Status is added as literal SQL, not a parameter; any other combo text, including empty,
        ' adds no status condition and lists every status.
        Select Case UCase(Trim(CboEstatusConsulta.Text))
            Case "PENDIENTE"
                Sql = Sql & " And A.Estatus = 0"
            Case "AUTORIZADO"
                Sql = Sql & " And A.Estatus Not In (0, -1)"
            Case "RECHAZADO"
                Sql = Sql & " And A.Estatus = -1"
        End Select
        Sql = Sql & " Order By A.FechaSolicita, A.Movimiento "
        Return Sql
    End Function

    Public Sub RellenaGrid()
        ' A failure in the query or in reading jumps to L0, which restores the cursor and shows
        ' the error text.
        On Error GoTo L0
        Dim Cmd As New SqlCommand("", Conexiones.Glb_cnnServer)
        ' EstableceSql adds the parameters to this same command while building the text, so the
        ' returned text must run on this command and no other.
        Cmd.CommandText = EstableceSql(Cmd)
        Dim Dr As SqlDataReader = Cmd.ExecuteReader
        Dim Registros As Int32 = 0
        Me.Cursor = Cursors.WaitCursor
        ' Clearing first makes a refresh replace the rows instead of appending to them.
        Grid.Rows.Clear()
        While Dr.Read
            Grid.Rows.Add(Dr("FechaSolicita"), Trim(Dr("Folio")), Trim(Dr("Concepto")), FormatCurrency(Dr("Neto")), Trim(Dr("Id_Cliente")), Trim(Dr("NomFac")), Trim(Dr("Rfc")),
                          Trim(Dr("TipoDocto")), Trim(Dr("TipoCredito")), Trim(Dr("Movimiento")), Dr("Fecha"), Dr("Fum"), Trim(Dr("Id_Usuario")))
            ' The status shows as the row colour of frmAutorizaPrecioCliente: authorized green,
            ' rejected dark gray, pending light gray.
            Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = If(Dr("Estatus") = 0, Color.LightGray, If(Dr("Estatus") = -1, Color.DarkGray, Color.LightGreen))
            ' The count feeds the title; for example, three rows read give "(3) Registros
            ' Encontrados".
            Registros = Registros + 1
        End While
        Me.Cursor = Cursors.Default
        Me.Text = My.Application.Info.ProductName & " (" & Registros & ") Registros Encontrados "
        Dr.Close()
        Exit Sub
L0:
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
    End Sub

    Private Sub frmAutorizaPreciosVtas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load only presets the filter to pending; the grid stays empty until Refresh is pressed
        ' or RellenaGrid is called.
        CboEstatusConsulta.Text = "PENDIENTE"
    End Sub

    Private Sub CmdBuscaCliente_Click(sender As Object, e As EventArgs) Handles CmdBuscaCliente.Click
        frmSelCliente.ShowDialog()
        ' Runs after the modal dialog closes; the id copied here becomes the customer filter on
        ' the next refresh.
        txtIdCliente.Text = Glb_IdCliente
        txtNombreCliente.Text = Glb_NombreCliente
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub
End Class
