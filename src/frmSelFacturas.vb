''' <summary>
''' Lists one customer's posted invoices (Serie 'FACT', status 'ACTUALIZAD') in the chosen currency,
''' optionally for one branch, so the user can pick one. Load fills the branch combo and the grid,
''' and RellenaGrid runs the text built by EstableceSql on the shared server connection. A grid
''' click stores the row's movement key in the global Glb_sCveDocumentoFacturaRel. Aceptar closes
''' only when that key is set, and Cancelar clears it before closing, so the choice is left in that
''' global.
''' </summary>
Public Class frmSelFacturas

    Private Sub frmSelFacturas_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        txtFactura.Text = ""
        txtConcepto.Text = ""
        Conexiones.pubRellenarCboSucursales(cboSucursal, True, Glb_TipoSucursales_Clientes)
        RellenaGrid()
    End Sub

    Private Function EstableceSql() As String
        Dim sSql As String = ""
        sSql = ""
        ' DiasVencidos counts days from the due date to today, so a positive value means the
        ' invoice is overdue; RellenaGrid colours the due-date cell from it.
        sSql = sSql & " Select Vta.Fecha,Vta.Fechavence, datediff(D,Vta.FechaVence,getdate()) as DiasVencidos,  "
        sSql = sSql & "  Vta.Movimiento, Vta.Serie, "
        sSql = sSql & " coalesce(Vta.SerieFiscal,'') as SerieFiscal,Vta.Folio  ,"
        sSql = sSql & " Vta.Total,vta.concepto "
        sSql = sSql & " From Facturas Vta inner join Clientes C on Vta.Id_Empresa=C.Id_Empresa and  Vta.Id_Cliente = C.Id_Cliente     "

        sSql = sSql & " Where Vta.Id_Empresa = @Id_Empresa"
        sSql = sSql & " and Vta.Estatus='ACTUALIZAD' and Vta.Serie='FACT' "
        sSql = sSql & " and vta.id_cliente = @Id_Cliente"
        sSql = sSql & " and vta.Moneda = @Moneda"
        ' A branch value of 0 drops the branch filter, so every branch is listed.
        If Not cboSucursal.SelectedValue = 0 Then
            sSql = sSql & " and vta.id_sucursal = @Id_Sucursal"
        End If
        sSql = sSql & " and vta.cotizacion <> vta.movimiento"
        sSql = sSql & " order by Vta.Fecha Asc"
        Return sSql
    End Function

    Public Sub RellenaGrid()
        ' Any failure jumps to L0, which restores the cursor, closes the reader if it was opened
        ' and shows the error text.
        On Error GoTo L0
        Dim sSql As String = ""
        sSql = EstableceSql()
        Dim Cmd As New SqlClient.SqlCommand(sSql, Conexiones.Glb_cnnServer())
        Cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa)
        Cmd.Parameters.AddWithValue("@Id_Cliente", txtId_Cliente.Text.Trim)
        Cmd.Parameters.AddWithValue("@Moneda", CboMoneda.Text.Trim)
        Cmd.Parameters.AddWithValue("@Id_Sucursal", cboSucursal.Text.Trim)
        Dim Rs As SqlClient.SqlDataReader = Cmd.ExecuteReader
        Dim Renglones As Integer = 0
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Grid.Rows.Clear()
        If Rs.HasRows Then
            While Rs.Read
                ' The values must follow the grid's column order, with Total shown to 4 decimals.
                Grid.Rows.Add(Trim(Rs("Movimiento")), Format(Rs("Fecha"), "dd/MM/yyyy"), Format(Rs("FechaVence"), "dd/MM/yyyy"), Trim(Rs("Serie")), Trim(Rs("SerieFiscal")), Trim(Rs("Folio")), FormatNumber(Rs("Total"), 4), Trim(Rs("Concepto")))
                Renglones = Renglones + 1
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColTotal").Style.BackColor = Color.LightGreen
                ' For example, a due date of yesterday gives DiasVencidos 1, so the cell turns
                ' maroon with white text. A due date of today gives 0 and keeps light yellow with
                ' black text.
                If CDbl(Trim(Rs("DiasVencidos"))) <= 0 Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColFechaVence").Style.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColFechaVence").Style.ForeColor = Color.Black
                Else
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColFechaVence").Style.BackColor = Color.Maroon
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColFechaVence").Style.ForeColor = Color.White
                End If
            End While
        End If
        Me.Cursor = System.Windows.Forms.Cursors.Default
        ' The title shows the row count, for example "(3) Documentos Encontrados".
        Me.Text = My.Application.Info.ProductName & " (" & Renglones & ") Documentos Encontrados "
        Rs.Close() : Rs = Nothing
        Exit Sub
L0:
        Me.Cursor = System.Windows.Forms.Cursors.Default
        If Rs IsNot Nothing Then Rs.Close()
        Rs = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
    End Sub

    Private Sub cmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptar.Click
        ' The key is set only by a grid click, so without one the form warns and stays open.
        If Not Glb_sCveDocumentoFacturaRel.ToString.Trim.Length > 0 Then
            MsgBox("Debes Seleccionar una Factura para aplicar el movimiento", MsgBoxStyle.Exclamation, "Documento no Especificado")
            Return
        End If
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        ' An empty key after closing means no invoice was chosen.
        Glb_sCveDocumentoFacturaRel = ""
        Me.Close()
    End Sub

    Private Sub Grid_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellClick
        If Grid.Rows.Count >= 1 Then
            ' Reads the row of the current cell. txtFactura shows Serie and Folio joined by a
            ' dash, for example FACT-125.
            Glb_sCveDocumentoFacturaRel = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColMovimiento").Value.ToString)
            txtConcepto.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColConcepto").Value.ToString)
            txtFactura.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColSerie").Value.ToString) & "-" & Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColFolio").Value.ToString
        Else
            Glb_sCveDocumentoFacturaRel = ""
        End If
    End Sub

    Private Sub cmdRefrescar_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefrescar.Click
        ' Re-runs the query with the current customer, currency and branch values.
        RellenaGrid()
    End Sub
End Class
