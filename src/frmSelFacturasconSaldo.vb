' Lists a customer's invoices that still carry a balance, filtered by client, currency and branch
' taken from the form's text boxes, and lets the user pick one. Load runs RellenaGrid, so those
' text boxes must be filled before the form loads. A double-click copies the chosen row's document
' key and UUID into the shared globals Glb_sCveDocumentoFacturaRel and Glb_sUUIDRel. Accept closes
' only when a key is set, and Cancel clears the key before closing, so the caller reads the
' selection from these globals after the form closes.
Imports System.Data.SqlClient
Public Class frmSelFacturasconSaldo

    Private Sub frmSelFacturasconSaldo_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        txtFactura.Text = ""
        txtConcepto.Text = ""


        RellenaGrid()

    End Sub
    Private Function EstableceSql() As String

        Dim sStrsql As String = ""
        ' The query returns only updated documents of series FACT with a positive balance.
        ' DiasVencidos is the number of days between the due date and today, so it is positive
        ' once the invoice is overdue. Rows come oldest first.
        sStrsql = sStrsql + "" & _
                    " Select Vta.Fecha,Vta.Fechavence, datediff(D,Vta.FechaVence,getdate()) as DiasVencidos,  " & _
                    "  Vta.Cve_Documento, Vta.Serie, " & _
                    " coalesce(Vta.SerieFiscal,'') as SerieFiscal,Vta.Numero as Folio  ," & _
                    " Vta.Total, Vta.Saldodocto,vta.concepto,coalesce(Vta.CFDI_UUID,'') as CFDI_UUID " & _
                    " From CLI_EdoCta Vta inner join Clientes C    on Vta.Id_Cliente = C.Id_Cliente     " & _
                    " Where Vta.sEstatus='ACTUALIZAD' and Vta.Serie='FACT' AND vta.saldodocto > 0 " & _
                    " and vta.id_cliente = @Id_Cliente" & _
                    " and vta.Moneda = @Moneda" & _
                    " and vta.id_sucursal = @Id_Sucursal" & _
                    " order by Vta.Fecha Asc"
        Return (sStrsql)

    End Function
    Public Sub RellenaGrid()
        ' Any runtime error jumps to ErrorLlenaGrid, which restores the cursor, closes the reader
        ' if it is open and shows the error text.
        On Error GoTo ErrorLlenaGrid
        Dim sStrSql As String = ""
        sStrSql = EstableceSql()
        Dim cmd As New SqlCommand(sStrSql, Conexiones.Glb_cnnServer)
        ' The three filters come from trimmed text-box values, so an empty box matches only rows
        ' whose column equals an empty string.
        cmd.Parameters.AddWithValue("@Id_Cliente", txtId_Cliente.Text.Trim)
        cmd.Parameters.AddWithValue("@Moneda", txtMoneda.Text.Trim)
        cmd.Parameters.AddWithValue("@Id_Sucursal", txtId_Sucursal.Text.Trim)
        Dim dr As SqlDataReader = cmd.ExecuteReader()
        Dim iCont As Integer = 0


        Me.Cursor = Cursors.WaitCursor
        ' Clearing first makes each call replace the grid contents rather than append to them.
        Grid.Rows.Clear()
        If dr.HasRows Then
            While dr.Read()

                iCont = iCont + 1
                ' Values go in by position and must follow the grid's column order. The ninth
                ' column always starts at 0.0000.
                Grid.Rows.Add(
                                Trim(dr.Item("Cve_documento")),
                                Format(dr.Item("Fecha"), "dd/MM/yyyy"),
                                Format(dr.Item("FechaVence"), "dd/MM/yyyy"),
                                Trim(dr.Item("Serie")),
                                Trim(dr.Item("SerieFiscal")),
                                Trim(dr.Item("Folio")),
                                FormatNumber(dr.Item("Total"), 4),
                                FormatNumber(dr.Item("SaldoDocto"), 4),
                                FormatNumber(0, 4),
                                Trim(dr.Item("CFDI_UUID")),
                                Trim(dr.Item("Concepto"))
                             )
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColTotal").Style.BackColor = Color.LightGreen

                ' A value of zero or less means the invoice is due today or later, so its balance
                ' is shaded yellow. For example, a due date three days ago gives 3, and the
                ' balance shows white on maroon.
                If Trim(dr.Item("DiasVencidos")) <= 0 Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColSaldoDocto").Style.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColSaldoDocto").Style.ForeColor = Color.Black
                Else
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColSaldoDocto").Style.BackColor = Color.Maroon
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColSaldoDocto").Style.ForeColor = Color.White
                End If

            End While
        End If
        Me.Cursor = Cursors.Default
        ' The title shows how many rows were loaded, for example "(4) Documentos Encontrados".
        Me.Text = My.Application.Info.ProductName & " (" & iCont & ") Documentos Encontrados "
        dr.Close()
        dr = Nothing
        Exit Sub
ErrorLlenaGrid:
        Me.Cursor = Cursors.Default
        If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        dr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click

        If Glb_sCveDocumentoFacturaRel.ToString.Trim.Length <= 0 Then
            MsgBox("Debes Seleccionar una Factura para aplicar el movimiento", MsgBoxStyle.Exclamation, "Documento no Especificado")
            Exit Sub
        End If

        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click

        ' Clearing the key tells the caller that nothing was chosen.
        Glb_sCveDocumentoFacturaRel = ""

        Me.Close()

    End Sub

    Private Sub Grid_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellDoubleClick
        If Grid.Rows.Count >= 1 Then
            ' The row is taken from the grid's current cell, not from the event arguments.
            Glb_sCveDocumentoFacturaRel = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString())


            txtConcepto.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColConcepto").Value.ToString())
            ' Because the query keeps only series FACT, this text reads as "FACT-" followed by the
            ' folio.
            txtFactura.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColSerie").Value.ToString()) & "-" & Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColFolio").Value.ToString()
            txtUUID.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColUUID").Value.ToString())
            'UUID
            Glb_sUUIDRel = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColUUID").Value.ToString())

        Else
            ' With an empty grid, both globals are reset, so Accept will refuse to close.
            Glb_sCveDocumentoFacturaRel = ""
            Glb_sUUIDRel = ""
        End If
    End Sub

    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub
End Class
