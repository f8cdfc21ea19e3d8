''' <summary>
''' Lets the user pick one customer account-statement document to relate to another movement,
''' filtered by company, document type, customer, currency and optional branch. Load fills the
''' combos, applies the default values, clears the shared Glb_ selection variables and calls
''' RellenaGrid, which gets its query and parameters from EstableceSql and loads the rows into Grid.
''' Clicking a cell copies that row's key, UUID and balance into the Glb_ variables and the text
''' boxes. Aceptar requires a selection and, for relation type "04", checks for an existing relation
''' before closing. Cancel and the "04" conflict path call Reset first, so the caller then reads
''' empty selection values.
''' </summary>
Public Class frmSelCFDiaRelacionar
    Private Sub frmSelCFDiaRelacionar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This caption is replaced at the end of Load, because RellenaGrid sets the title to the
        ' product name and the row count.
        Me.Text = txtId_Cliente.Text + "   -    " + txtCliente.Text
        txtCveMovimiento.Text = ""
        txtConcepto.Text = ""
        Call pubRellenarCboSucursales(cboSucursal, False, Glb_TipoSucursales_Clientes)
        Call pubRellenarCboTipoDocto(CboTipoDoctos, Glb_Id_Empresa, Trim(txt_c_TipoComprobante.Text), Trim(txt_CveTipoDoctos.Text))
        ' Defaults apply only when their text is not blank, and they are set after the combos are
        ' filled so the value can match a loaded item.
        If Len(Trim(txtMonedaDefault.Text)) > 0 Then
            CboMoneda.SelectedValue = txtMonedaDefault.Text
        End If
        If Len(Trim(txtSucursalDefault.Text)) > 0 Then
            cboSucursal.SelectedValue = txtSucursalDefault.Text
        End If
        If Len(Trim(txtTipoDoctoDefault.Text)) > 0 Then
            CboTipoDoctos.SelectedValue = txtTipoDoctoDefault.Text
        End If
        ' Clears any selection from an earlier use of the form, so the caller sees no document
        ' until a row is clicked.
        Glb_sCveDocumentoFacturaRel = ""
        Glb_sUUIDRel = ""
        Glb_SaldoDoctoRel = 0
        RellenaGrid()
    End Sub
    Private Function EstableceSql(ByVal oParametros As List(Of SqlClient.SqlParameter)) As String
        Dim sSql As String = ""
        ' DiasVencidos counts days from the due date to today, so it is positive once the due date
        ' has passed.
        sSql = sSql + " Select D.Fecha,D.Fechavence, datediff(D,D.FechaVence,getdate()) as DiasVencidos,    "
        sSql = sSql + " D.Cve_documento , D.Serie,  coalesce(D.SerieFiscal,'') as SerieFiscal,D.Numero as Folio  , "
        ' PorAplicar is (Cargo - Abono) - Saldodocto, with nulls read as 0. For example, Cargo
        ' 1000, Abono 0 and Saldodocto 400 give 600.
        sSql = sSql + " D.Total, D.concepto, coalesce(D.CFDI_UUID,'') as CFDI_UUID,D.Total, D.Saldodocto,(coalesce(D.Cargo,0) -Coalesce(D.Abono,0)) - (Coalesce(D.Saldodocto,0) ) as PorAplicar"
        sSql = sSql + " From CLI_EdoCta D "
        sSql = sSql + " inner join Clientes C on D.Id_Empresa =@Id_Empresa  and  D.Id_Cliente = C.Id_Cliente      "
        sSql = sSql + " Where D.sEstatus='ACTUALIZAD' "
        sSql = sSql + " and D.Id_Empresa =@Id_Empresa  "
        oParametros.Add(New SqlClient.SqlParameter("@Id_Empresa", "" & Glb_Id_Empresa))
        sSql = sSql + " and D.CVETIPODOCTO=@CveTipoDocto  "
        oParametros.Add(New SqlClient.SqlParameter("@CveTipoDocto", "" & CboTipoDoctos.SelectedValue))
        sSql = sSql + " and D.id_cliente =@Id_Cliente"
        oParametros.Add(New SqlClient.SqlParameter("@Id_Cliente", txtId_Cliente.Text.Trim))
        sSql = sSql + " and D.Moneda =@Moneda"
        oParametros.Add(New SqlClient.SqlParameter("@Moneda", CboMoneda.Text.Trim))
        ' The branch filter is added only when the selected value is not 0.
        If cboSucursal.SelectedValue <> 0 Then
            sSql = sSql + " and D.id_sucursal =@Id_Sucursal"
            oParametros.Add(New SqlClient.SqlParameter("@Id_Sucursal", cboSucursal.Text.Trim))
        End If
        If chkConSaldo.Checked = True Then
            sSql = sSql + " AND D.saldodocto > 0 "
        End If
        ' When the generating type is CHQ_DEVUELTO, this condition is ANDed with the document-type
        ' filter above.
        If Len(Trim(txtTipoDoctoGenera.Text)) Then
            If UCase(Trim(txtTipoDoctoGenera.Text)) = "CHQ_DEVUELTO" Then sSql = sSql + " AND D.CveTipoDocto in ('PAGO','ANTICIPO') "
        End If
        ' The text is a substring match on Numero, so "12" matches 112 and 1205.
        If Len(Trim(txtCiudadCli.Text)) > 0 Then
            sSql = sSql + " And D.Numero like '%' + @Numero + '%'"
            oParametros.Add(New SqlClient.SqlParameter("@Numero", txtCiudadCli.Text))
        End If
        sSql = sSql + " order by D.Fecha Asc"

        Return sSql
    End Function

    ''' <summary>
    ''' Any runtime error jumps to L0, which restores the cursor, closes the reader and shows the
    ''' error text.
    ''' </summary>
    Public Sub RellenaGrid()
        On Error GoTo L0
        Dim nRenglon As Integer
        Dim sSQLItems As String = ""
        Dim oParametros As New List(Of SqlClient.SqlParameter)
        sSQLItems = EstableceSql(oParametros)

        Dim olSqlCommand As New SqlClient.SqlCommand(sSQLItems, Glb_cnnServer())
        olSqlCommand.Parameters.AddRange(oParametros.ToArray())
        Dim olSqlDataReader As SqlClient.SqlDataReader
        olSqlDataReader = olSqlCommand.ExecuteReader()
        nRenglon = 0
        Cursor = Cursors.WaitCursor
        Grid.Rows.Clear()
        If olSqlDataReader.HasRows = True Then
            Do While olSqlDataReader.Read = True
                ' The values are added by position, so their order must match the grid's column
                ' order.
                Grid.Rows.Add(Trim(olSqlDataReader.Item("Cve_documento")),
                              Format(olSqlDataReader.Item("Fecha"), "dd/MM/yyyy"),
                              Format(olSqlDataReader.Item("FechaVence"), "dd/MM/yyyy"),
                              Trim(olSqlDataReader.Item("Serie")),
                              Trim(olSqlDataReader.Item("SerieFiscal")),
                              Trim(olSqlDataReader.Item("Folio")),
                              FormatNumber(olSqlDataReader.Item("Total"), 4),
                              FormatNumber(olSqlDataReader.Item("SaldoDocto"), 4),
                              FormatNumber(olSqlDataReader.Item("PorAplicar"), 4),
                              Trim(olSqlDataReader.Item("CFDI_UUID")),
                              Trim(olSqlDataReader.Item("Concepto")))
                nRenglon = nRenglon + 1

                Grid.Rows(Grid.Rows.Count - 1).Cells("ColTotal").Style.BackColor = Color.LightGreen
                ' A value of 0 or less means the document is not yet past due and gets yellow. A
                ' document due yesterday gives 1 and gets maroon with white text.
                If Trim(olSqlDataReader.Item("DiasVencidos")) <= 0 Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColFechaVence").Style.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColFechaVence").Style.ForeColor = Color.Black
                Else
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColFechaVence").Style.BackColor = Color.Maroon
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColFechaVence").Style.ForeColor = Color.White
                End If
            Loop
        End If
        Cursor = Cursors.Default
        Me.Text = My.Application.Info.ProductName + " (" + CStr(nRenglon) + ") Documentos Encontrados "
        olSqlDataReader.Close()
        olSqlDataReader = Nothing
        Exit Sub
L0:
        Cursor = Cursors.Default
        If olSqlDataReader IsNot Nothing Then olSqlDataReader.Close()
        olSqlDataReader = Nothing
        MsgBox(Err.Description, vbOKOnly, "Error ( RellenaGrid )")
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        If Glb_sCveDocumentoFacturaRel.ToString.Trim.Length <= 0 Then
            MsgBox("Debes Seleccionar una Factura para aplicar el movimiento", vbExclamation, "Documento no Especificado")
            Exit Sub
        End If
        ' Relation type "04" allows a document to hold only one active relation of this kind.
        If txt_c_TipoRelacion.Text = "04" Then
            Dim myArray As String() = New String(2) {}
            ' A first element above zero is treated as an existing relation, and the second
            ' element is shown to the user.
            myArray = CLI_SP_Existe_Rel_CFDI_Sutitucion(Glb_sCveDocumentoFacturaRel)
            If CDbl(myArray(0)) > 0 Then
                MsgBox("El registro seleccionado ya cuenta con una relacion activa con el movimiento " & vbNewLine & myArray(1) & vbNewLine & " no es posible volver a seleccionarlo para este tipo de Relacion ", vbExclamation, "Atencion")
                ' Reset clears the selection, but the form still closes below, so the caller
                ' receives no document.
                Reset()
            End If
        End If
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Call Reset()
        Me.Close()
    End Sub


    Private Sub Grid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellClick
        If Grid.Rows.Count >= 1 Then

            ' Glb_sCveDocumentoFacturaRel is set only here, and Aceptar checks it to decide
            ' whether anything was chosen.
            Glb_sCveDocumentoFacturaRel = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColMovimiento").Value.ToString)
            txtConcepto.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColConcepto").Value.ToString)
            ' The movement is shown as Serie-Folio, for example "A-125".
            txtCveMovimiento.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColSerie").Value.ToString) + "-" + Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColFolio").Value.ToString
            txtUUID.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColUUID").Value.ToString)
            Glb_sUUIDRel = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColUUID").Value.ToString)
            txtSaldoDocto.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColSaldoDocto").Value.ToString)
            ' The balance is read back from the grid text that was formatted to 4 decimals and is
            ' converted implicitly.
            Glb_SaldoDoctoRel = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColSaldoDocto").Value.ToString)


        Else
            ' This branch clears the key and UUID but leaves Glb_SaldoDoctoRel unchanged.
            Glb_sCveDocumentoFacturaRel = ""
            Glb_sUUIDRel = ""
        End If
    End Sub

    ''' <summary>
    ''' Reruns the query with the current filter values and clears the grid before reloading it.
    ''' </summary>
    Private Sub cmdRefrescar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub
    ''' <summary>
    ''' Clears both the shared selection variables and the displayed selection fields.
    ''' </summary>
    Sub Reset()
        Glb_sCveDocumentoFacturaRel = ""
        Glb_sUUIDRel = ""
        Glb_SaldoDoctoRel = 0
        txtConcepto.Text = ""
        txtCveMovimiento.Text = ""
        txtUUID.Text = ""
        txtSaldoDocto.Text = ""
    End Sub

    Private Sub txtSucursalDefault_TextChanged(sender As Object, e As EventArgs) Handles txtSucursalDefault.TextChanged

    End Sub
End Class
