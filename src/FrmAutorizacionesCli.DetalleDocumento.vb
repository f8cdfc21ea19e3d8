' Shows the detail behind authorization requests listed in Grid. Every handler reads the row that
' holds Grid's current cell, so a current cell must exist whenever Grid has rows. Consultar takes
' that row's Tabla and Movimiento, queries the database, refills GridArti, colours each row by its
' authorization status and puts the count in the form title. The reject button passes the row's
' authorization id to ActualizaAutorizacion and reloads through RellenaGrid. The grid-click and
' consult handlers open a modal view form, chosen by the row's type and table, handing it the
' movement through its TxtRecibeMov box.
Imports System.Data.SqlClient

Partial Public Class FrmAutorizacionesCli
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the query from the current Grid row, reads it with a SqlDataReader and adds one
    ''' GridArti row per record. Any runtime error jumps to Err_Renamed, so a failure part way
    ''' leaves GridArti holding only the rows added so far.
    ''' </summary>
    Sub Consultar()
        On Error GoTo Err_Renamed
        Dim dr As SqlDataReader
        Dim Cont As Integer


        'Verificamos
        If Grid.RowCount <= 0 Then
            Exit Sub
        End If
        ' Tabla decides which query runs, and Movimiento feeds the @Movimiento parameter.
        Dim RegTabla As String = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Tabla").Value
        Dim RecibeMov As String
        RecibeMov = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Movimiento").Value

        Dim Sql As String = ""

        Sql = Sql & " select CA.* "
        ' The table name comes from grid data, so it is wrapped in brackets with any closing
        ' bracket doubled; a value such as A]B becomes [A]]B]. This default query returns every
        ' row of that table ordered by Id_Autorizacion.
        Sql = Sql & " FROM [" & Replace(RegTabla, "]", "]]") & "] CA "
        Sql = Sql & " order by CA.Id_Autorizacion "

        ' "Facturas" keeps the default table query. Only "Cliedocta" replaces it with the invoice
        ' and client join filtered by company and movement.
        If RegTabla = "Facturas" Then
        ElseIf RegTabla = "Cliedocta" Then

            Sql = ""
            Sql = Sql & " Select V.movimiento, "
            Sql = Sql & " Serie,    "
            Sql = Sql & " Folio,    "
            Sql = Sql & " Fecha,    "
            Sql = Sql & " V.id_sucursal,    "
            Sql = Sql & " V.ID_Cliente,V.GpoCredito, "
            Sql = Sql & " V.NomFac,         "
            Sql = Sql & " V.entrecallesfac, "
            Sql = Sql & " V.ColoniaFac,     "
            Sql = Sql & " V.direccionfac,   "
            Sql = Sql & " V.ciudadfac,      "
            Sql = Sql & " V.edofac,         "
            Sql = Sql & " V.PaisFac,        "
            Sql = Sql & " V.CPostalFac,     "
            Sql = Sql & " V.rfc,            "
            Sql = Sql & " V.NoCtaPago,      "
            Sql = Sql & " V.MetodoPago,     "
            Sql = Sql & " V.FormaPago,      "
            Sql = Sql & " V.tipocredito,    "
            Sql = Sql & " V.tipodocto,      "
            Sql = Sql & " V.concepto,       "
            Sql = Sql & " V.Plazo,          "
            Sql = Sql & " V.moneda,         "
            Sql = Sql & " V.tcambio,        "
            Sql = Sql & " V.fechavence,     "
            Sql = Sql & " V.Renglones,      "
            Sql = Sql & " V.Articulos,      "
            Sql = Sql & " V.Subtotal,       "
            Sql = Sql & " V.impuestoart,    "
            Sql = Sql & " V.Descuentoart,   "
            Sql = Sql & " V.neto,           "
            Sql = Sql & " V.TipoDocto,      "
            Sql = Sql & " V.Estatus,        "
            Sql = Sql & " V.Id_Vendedor,    "
            Sql = Sql & " V.OC,           "
            Sql = Sql & " V.Observaciones,"
            Sql = Sql & " V.Fum,            "
            Sql = Sql & " V.id_Usuario,     "
            ' saldoactual adds the SaldoDocto of that client's cliedocta rows in the same currency
            ' with Estatus 1. Coalesce turns an empty set into 0, so a client with no open
            ' documents gets 0 instead of NULL.
            Sql = Sql & " (Select CoalEsce(Sum(d.SaldoDocto),0)  "
            Sql = Sql & " From cliedocta d where d.id_cliente = C.id_cliente "
            Sql = Sql & " And d.moneda =V.moneda and d.Estatus=1) as saldoactual,"
            ' The client's term, credit limit and price id also fall back to 0 when NULL.
            Sql = Sql & " CoalEsce(c.plazo,0) as plazocli,"
            Sql = Sql & " CoalEsce(c.limitecredito,0) as limite ,"
            Sql = Sql & " CoalEsce(c.id_precio,0) as id_precio "
            Sql = Sql & " From  Facturas V "
            ' The join matches on both company and client id, so a client id reused by another
            ' company cannot match.
            Sql = Sql & " Inner join Clientes C on V.Id_Empresa=C.Id_Empresa and V.Id_Cliente = C.Id_Cliente "
            Sql = Sql & " Where V.Id_Empresa = @Id_Empresa "
            Sql = Sql & " And V.id_Cliente = C.id_Cliente "
            Sql = Sql & " And movimiento = @Movimiento   "
        End If

        ' Both parameters are added whichever query was built; the default table query has no
        ' placeholders for them. Concatenating Glb_Id_Empresa with "" turns Nothing into an empty
        ' string.
        Dim Rd As SqlCommand = New SqlCommand(Sql, Glb_cnnServer())
        Rd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa & "")
        Rd.Parameters.AddWithValue("@Movimiento", Trim(RecibeMov))
        dr = Rd.ExecuteReader
        Cont = 0

        ' The wait cursor is set only after ExecuteReader returns, so the time spent on the query
        ' itself shows the normal cursor.
        Me.Cursor = Cursors.WaitCursor
        ' A row count is never negative, so the earlier rows are cleared on every call before the
        ' new ones load.
        If GridArti.Rows.Count >= 0 Then
            GridArti.Rows.Clear()
        End If
        If dr.HasRows Then
            'Cargamos los datos
            Do While dr.Read()
                ' The values are positional and must follow GridArti's column order: the
                ' authorization id converted by CInt, then each field trimmed.
                GridArti.Rows.Add(CInt(dr("Id_Autorizacion")), Trim(dr("movimiento")), Trim(dr("Serie")), Trim(dr("Folio")) _
                                                             , Trim(dr("Fecha")), Trim(dr("id_sucursal")) _
                                                             , Trim(dr("ID_Cliente")) _
                                                             , Trim(dr("NomFac")) _
                                                             , Trim(dr("entrecallesfac")) _
                                                             , Trim(dr("ColoniaFac")) _
                                                             , Trim(dr("direccionfac")) _
                                                             , Trim(dr("ciudadfac")) _
                                                             , Trim(dr("edofac")) _
                                                             , Trim(dr("PaisFac")) _
                                                             , Trim(dr("CPostalFac")) _
                                                             , Trim(dr("rfc")) _
                                                             , Trim(dr("NoCtaPago")) _
                                                             , Trim(dr("MetodoPago")) _
                                                             , Trim(dr("FormaPago")) _
                                                             , Trim(dr("tipocredito")) _
                                                             , Trim(dr("tipodocto")) _
                                                             , Trim(dr("concepto")) _
                                                             , Trim(dr("Plazo")) _
                                                             , Trim(dr("moneda")) _
                                                             , Trim(dr("tcambio")) _
                                                             , Trim(dr("fechavence")) _
                                                             , Trim(dr("Renglones")) _
                                                             , Trim(dr("Articulos")) _
                                                             , Trim(dr("subtotal")) _
                                                             , Trim(dr("impuestoart")) _
                                                             , Trim(dr("Descuentoart")) _
                                                             , Trim(dr("neto")) _
                                                             , Trim(dr("TipoDocto")) _
                                                             , Trim(dr("Estatus")) _
                                                             , Trim(dr("Id_Vendedor")) _
                                                             , Trim(dr("OC")) _
                                                             , Trim(dr("Observaciones")) _
                                                             , Trim(dr("Fum")) _
                                                             , Trim(dr("id_Usuario")))

                ' The status is trimmed and upper-cased before the comparison below, so " 1 "
                ' counts as "1".
                Dim Estatus As String = UCase(Trim(dr("EstatusAutorizacion")))

                ' Status "1" gives a white row with dark blue text, "0" gives dark gray with
                ' maroon, and any other value, blank included, gives light green with black.
                If Estatus = "1" Then
                    ' Styling always targets the last row of GridArti; Cells(5) is the sixth column.
                    GridArti.Rows(GridArti.Rows.Count - 1).DefaultCellStyle.BackColor = Color.White
                    GridArti.Rows(GridArti.Rows.Count - 1).Cells(5).Style.ForeColor = Color.DarkBlue

                ElseIf Estatus = "0" Then
                    GridArti.Rows(GridArti.Rows.Count - 1).DefaultCellStyle.BackColor = Color.DarkGray
                    GridArti.Rows(GridArti.Rows.Count - 1).Cells(5).Style.ForeColor = Color.Maroon

                Else
                    GridArti.Rows(GridArti.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGreen
                    GridArti.Rows(GridArti.Rows.Count - 1).Cells(5).Style.ForeColor = Color.Black
                End If
                ' Cont counts only rows actually added; three records give a title ending in "(3)
                ' Registros Encontrados". With no rows the title is left unchanged.
                Cont = Cont + 1
            Loop
            Me.Text = My.Application.Info.ProductName & " (" & Cont & ") Registros Encontrados "

        End If

        ' On the normal path the cursor is restored and the reader is closed before leaving.
        Me.Cursor = Cursors.Default
        dr.Close()
        dr = Nothing
        Exit Sub

' The handler restores the cursor and shows Err.Description in a box captioned "Error
' (RellenaGrid)".
Err_Renamed:
        dr = Nothing
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (RellenaGrid)")
    End Sub

    ''' <summary>
    ''' Takes the id from ColId_Autorizacion of the current row and passes it to
    ''' ActualizaAutorizacion. Only a True result shows the confirmation and reloads Grid through
    ''' RellenaGrid; otherwise nothing visible happens here.
    ''' </summary>
    Private Sub BtnRechazar_Click(sender As Object, e As EventArgs) Handles BtnRechazar.Click

        If Grid.RowCount > 0 Then

            Dim IdAutorizacion As Integer = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColId_Autorizacion").Value

            If ActualizaAutorizacion(IdAutorizacion) = True Then
                MsgBox("El estatus de la solicitud de autorizacion se realizo satisfactoriamente ", vbInformation, "Estatus de Solicitud Actualizado")
                RellenaGrid()
            End If
        End If

    End Sub

    Private Sub cmdRegresar_Click(sender As Object, e As EventArgs) Handles CmdRegresar.Click

        ResetTABS("")

    End Sub

    Private Sub cmdSalir_Click_2(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Close()
    End Sub

    Private Sub btnAutoriza_Click(sender As Object, e As EventArgs) Handles btnAutoriza.Click

    End Sub

    Private Sub btnRechaza_Click(sender As Object, e As EventArgs) Handles btnRechaza.Click

    End Sub

    Private Sub FrameConsultas_Enter(sender As Object, e As EventArgs) Handles FrameConsultas.Enter

    End Sub

    ''' <summary>
    ''' Acts only when the clicked column is ColId_Autorizacion, but it reads the row of Grid's
    ''' current cell instead of e.RowIndex.
    ''' </summary>
    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick

        If Grid.Columns(e.ColumnIndex).Name.Trim = "ColId_Autorizacion" Then
            If Grid.RowCount <= 0 Then
                MsgBox("Por favor selecccione una celda valida.", MsgBoxStyle.Information, "Columna invalida")
                Exit Sub
            End If
            'Verificamos
            Dim Regtabla As String = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Tabla").Value
            Dim RecibeMov As String = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Movimiento").Value)

            ' A TipoAutorizacion of COTIZACION takes precedence over Tabla and always opens the
            ' invoice view with esProspecto set to True.
            If Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("TipoAutorizacion").Value) = "COTIZACION" Then
                ' Close is called before the movement is written, so TxtRecibeMov and esProspecto
                ' are set on the instance that ShowDialog then opens modally.
                frmSelVistafactura.Close()
                frmSelVistafactura.TxtRecibeMov.Text = Trim(RecibeMov)
                frmSelVistafactura.esProspecto = True
                frmSelVistafactura.ShowDialog()
            Else

                ' Here Tabla is compared in upper case. A value other than FACTURAS or CLIEDOCTA
                ' opens no form and gives no message.
                If Regtabla = "FACTURAS" Then
                    frmSelVistafactura.Close()
                    frmSelVistafactura.TxtRecibeMov.Text = Trim(RecibeMov)
                    frmSelVistafactura.ShowDialog()
                ElseIf Regtabla = "CLIEDOCTA" Then
                    frmSelVistaCliedocta.Close()
                    frmSelVistaCliedocta.TxtRecibeMov.Text = Trim(RecibeMov)
                    frmSelVistaCliedocta.ShowDialog()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does the same as a click on the id column, minus the COTIZACION check, so a quotation row
    ''' whose Tabla is FACTURAS opens the invoice view without esProspecto being set here.
    ''' </summary>
    Private Sub CmdConsultar_Click(sender As Object, e As EventArgs) Handles CmdConsultar.Click
        If Grid.RowCount <= 0 Then
            MsgBox("Por favor selecccione una celda valida.", MsgBoxStyle.Information, "Columna invalida")
            Exit Sub
        End If
        'Verificamos
        Dim Regtabla As String = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Tabla").Value
        Dim RecibeMov As String = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Movimiento").Value)

        If Regtabla = "FACTURAS" Then
            frmSelVistafactura.Close()
            frmSelVistafactura.TxtRecibeMov.Text = Trim(RecibeMov)
            frmSelVistafactura.ShowDialog()
        ElseIf Regtabla = "CLIEDOCTA" Then
            frmSelVistaCliedocta.Close()
            frmSelVistaCliedocta.TxtRecibeMov.Text = Trim(RecibeMov)
            frmSelVistaCliedocta.ShowDialog()
        End If

    End Sub
End Class
