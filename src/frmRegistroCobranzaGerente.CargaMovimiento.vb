' Loads one collection movement for the current company into this form and then fills its three
' dependent views. TraerDatosMovimientoCobranza reads the movement header, its customer and its
' bank account, and writes them into the form's controls. Only when a row is found does it call
' RellenaGridDetalle, RellenaGridPoliza and TraerListCFDIRelacionados. RellenaGridPoliza depends
' on txtEstatus and lblPoliza having been set first. All four methods share the open connection
' Glb_cnnServer and the progress bar Barra. Each method catches its own errors and shows them in a
' message box, so an error in one does not stop the others.
Partial Public Class frmRegistroCobranzaGerente
    Inherits System.Windows.Forms.Form

    Public Function TraerDatosMovimientoCobranza(MovimientoCob As String) As Boolean
        On Error GoTo L0
        ' iOpcEx1 is reset here and becomes 1 only after a movement row has been read, so it stays
        ' 0 when nothing is found and also when the query itself fails.
        iOpcEx1 = 0
        Dim Consulta As String = ""
        Consulta = " Select C.id_cliente, C.nombre,  C.rfc,     S.fecha,S.fechapoliza,S.apl_contable,    S.Cve_Documento as movimiento,      "
        Consulta = Consulta & " S.Id_CuentaBancos, s.id_sucursal, s.sEstatus AS ESTATUS, s.concepto, s.total,coalesce(s.total_mn,0) as total_mn,coalesce(s.total_ext,0) as  total_ext, s.apl_contable, s.poliza,"
        Consulta = Consulta & " Coalesce(s.c_Moneda,'MXN') as c_Moneda, s.tcambio, s.iva, s.tipocartera, B.id_banco,"
        Consulta = Consulta & " Coalesce(S.ChkPagoDls ,0) ChkPagoDls,"
        Consulta = Consulta & " Coalesce(s.referencia,'') as Referencia,Coalesce(S.c_FormaPago,'99') as c_FormaPago,Coalesce(S.NoCtaPago,'') as NoCtaPago,Coalesce(S.BancoOrigen,'')as BancoOrigen, coalesce(s.RfcBancoOrigen,'') as RfcBancoOrigen,"
        ' Aplicado adds the abono of every active (estatus=1) application made by this movement
        ' and subtracts the cargo only where Parcialidad is 0; a null Parcialidad becomes -1, so
        ' its cargo is ignored. For example, abono 500 with Parcialidad 1 plus abono 200 and cargo
        ' 50 with Parcialidad 0 gives 650.
        Consulta = Consulta & " (Select CoalEsce (Sum(CoalEsce(abono,0) - Case When CoalEsce(Parcialidad,-1)=0 Then CoalEsce(cargo,0) Else 0 End),0) From CLIAPLICACION     Where cve_aplico=s.Cve_Documento and estatus=1) As Aplicado    "
        Consulta = Consulta & " From CLI_EdoCta S    "
        Consulta = Consulta & " INNER JOIN Clientes C on C.Id_Cliente=S.Id_Cliente "
        Consulta = Consulta & " INNER JOIN Ctabancos B on S.id_cuentabancos=B.id_cuenta  and B.Id_Empresa=S.Id_Empresa"
        ' Both the company and the document key filter the query, so a key belonging to another
        ' company returns no rows and the function returns False.
        Consulta = Consulta & " Where s.id_empresa=@IdEmpresa"
        Consulta = Consulta & " And s.Cve_Documento =@MovimientoCob"
        Dim Cmd As New SqlClient.SqlCommand(Consulta, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@IdEmpresa", Glb_Id_Empresa.ToString.Trim)
        Cmd.Parameters.AddWithValue("@MovimientoCob", MovimientoCob)
        Dim dr As SqlClient.SqlDataReader = Cmd.ExecuteReader
        TraerDatosMovimientoCobranza = False
        If dr.HasRows Then
            While dr.Read
                TxtCliente.Text = Trim(dr("Id_Cliente"))
                TxtRfcCliente.Text = Trim(dr("Rfc"))
                TxtNombreCliente.Text = Trim(dr("Nombre"))
                TxtConcepto.Text = dr("Concepto").ToString.Trim
                ' CboBancos is assigned again from BancoOrigen near the end of the loop, so the
                ' later value is the one that remains selected.
                CboBancos.SelectedValue = dr("id_banco")
                DpFecha.Value = dr("Fecha")
                dpFContable.Value = dr("FechaPoliza")
                Dim sIdSucursal As String = Trim(dr("id_sucursal"))
                cboSucursal.Text = sIdSucursal
                txtMovimiento.Text = Trim(dr("Movimiento"))
                CboCuentas.SelectedValue = dr("Id_CuentaBancos")
                txtRfcBanco.Text = dr("RfcBancoOrigen")
                CboMoneda.SelectedValue = Trim(dr("c_moneda"))
                txtTipoCambio.Text = Trim(dr("tcambio"))
                ' ChkPagoDls is coalesced to 0 in the query, so a null flag leaves the box
                ' unchecked.
                chkPagoDls.Checked = IIf(dr("ChkPagoDls") = 1, True, False)
                ' The currency is coalesced to MXN, so a null currency counts as pesos. For pesos,
                ' total goes to the peso box and total_ext to the dollar box. For any other
                ' currency, total goes to the dollar box and total_mn to the peso box.
                If UCase(Trim(CboMoneda.SelectedValue)) = "MXN" Then
                    TxtTotalDepositoPesos.Text = FormatCurrency(dr("total"))
                    TxtTotalDepositoDolares.Text = FormatCurrency(dr("total_ext"))
                Else
                    TxtTotalDepositoDolares.Text = FormatCurrency(dr("total"))
                    TxtTotalDepositoPesos.Text = FormatCurrency(dr("total_mn"))
                End If
                TxtImporteAplicado.Text = CDbl(dr("Aplicado"))
                ' The amount still to apply is the raw total minus Aplicado. For example, a total
                ' of 1000 with 650 applied leaves 350.
                TxtImporteXaplicar.Text = CDbl(dr("Total")) - CDbl(dr("Aplicado"))
                txtEstatus.Text = dr("estatus").ToString.Trim.ToUpper
                lblPoliza.Text = dr("Poliza").ToString.Trim.ToUpper
                CboFormaPago.SelectedValue = dr("c_FormaPago")
                txtNoCtaPago.Text = dr("NoCtaPago").ToString.Trim
                CboBancos.SelectedValue = dr("BancoOrigen")
            End While
            TraerDatosMovimientoCobranza = True
            iOpcEx1 = 1
            ' The status is compared with the ten-character text ACTUALIZAD, which is also the
            ' text RellenaGridDetalle produces for estatus 1.
            If UCase(txtEstatus.Text) <> "ACTUALIZAD" Then
                FrameVenta.BackColor = Color.White
            Else
                FrameVenta.BackColor = Color.LightGreen
            End If
            ' These three calls must run after the loop, because RellenaGridPoliza takes the
            ' status from txtEstatus and the policy number from lblPoliza. An error inside any of
            ' them is reported by that method and does not change this function's result.
            RellenaGridDetalle(MovimientoCob)
            RellenaGridPoliza(lblPoliza.Text)
            TraerListCFDIRelacionados(MovimientoCob)

        End If
        dr.Close()
        dr = Nothing
        Exit Function
L0:
        ' The reader may not exist yet if the failure happened before ExecuteReader, so it is
        ' checked before being closed.
        If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        dr = Nothing
        TraerDatosMovimientoCobranza = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerDatosMovimientoCobranza )")
        Exit Function
    End Function

    Public Sub TraerListCFDIRelacionados(Movimiento As String)
        On Error GoTo L0
        Dim Consulta As String
        Consulta = "  Select Cve_Documento,Cve_Documento_Rel,UUID_Rel "
        Consulta = Consulta & " FROM Cli_CFDI_Relacionados   "
        Consulta = Consulta & " where Cve_Documento =@Movimiento"
        Dim Cmd As New SqlClient.SqlCommand(Consulta, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Movimiento", Movimiento)
        Dim dr As SqlClient.SqlDataReader = Cmd.ExecuteReader
        ' The table is cleared before reading, so rows from a previously loaded movement never mix
        ' in. dtRelCfdi must already have the three columns used below.
        dtRelCfdi.Rows.Clear()

        If dr.HasRows Then
            While dr.Read
                Dim drNew As DataRow
                drNew = dtRelCfdi.NewRow
                drNew.Item("Cve_Documento") = dr("Cve_Documento")
                drNew.Item("Cve_Documento_Rel") = dr("Cve_Documento_Rel")
                drNew.Item("UUID_Rel") = dr("UUID_Rel")
                dtRelCfdi.Rows.Add(drNew)
            End While
            ' The list shows the related document key and exposes the related UUID as its value.
            ' With no rows the data source is removed, which leaves the list empty.
            listCfdiRelacionados.DataSource = dtRelCfdi
            listCfdiRelacionados.DisplayMember = "Cve_Documento_Rel"
            listCfdiRelacionados.ValueMember = "UUID_Rel"
        Else
            listCfdiRelacionados.DataSource = Nothing
        End If
        dr.Close()
        dr = Nothing
        Exit Sub
L0:
        Cursor = Cursors.Default
        dr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerListCFDIRelacionados )")
    End Sub

    Public Sub RellenaGridDetalle(Movimiento As String)
        On Error GoTo L0
        Dim Consulta As String
        ' DiasVencidos counts the days from the due date to the payment date, or to today when
        ' there is no payment yet. For example, an unpaid document that fell due ten days ago
        ' gives 10.
        Consulta = " Select  A.cve_movimiento as MovimientoAplicacion,A.Fecha_Documento,A.Fecha_Aplicacion,A.cve_documento as Documento,C.FechaVence as Fecha_Vence,Coalesce(C.FechaPago,getdate()) as Fecha_Pago,DATEDIFF(D,C.fechavence,coalesce(C.FechaPago,getdate()) ) As DiasVencidos, "
        ' Estatus 1 becomes ACTUALIZAD, 0 becomes CANCELADO, and anything else becomes CAPTURA;
        ' the colouring below depends on exactly these texts.
        Consulta = Consulta & " Case A.estatus When 1 then 'ACTUALIZAD' WHEN 0 THEN 'CANCELADO' ELSE 'CAPTURA' END AS ESTATUS,A.Parcialidad,"
        Consulta = Consulta & " A.cve_aplico as  Movimiento,A.numero as NoAplicacion,A.Cargo,A.Abono,A.Id_Usuario,A.Fum"

        Consulta = Consulta & " from cliaplicacion A Inner join CLI_EdoCta C on C.cve_documento = A.cve_documento "
        Consulta = Consulta & " where "
        ' Only applications made by this movement are listed, matched through cve_aplico, the same
        ' link the Aplicado total uses.
        Consulta = Consulta & " A.CVE_APLICO= @Movimiento"
        Dim Cmd As New SqlClient.SqlCommand(Consulta, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Movimiento", Movimiento.ToString.Trim)
        Dim drD As SqlClient.SqlDataReader = Cmd.ExecuteReader
        Dim Ren As Integer = 0
        Cursor = Cursors.WaitCursor

        ' The grid and the progress bar are reset so that an earlier movement's rows do not
        ' remain.
        GridAplicaciones.Rows.Clear()
        Barra.Value = 0
        If drD.HasRows Then
            While drD.Read
                Barra.Value = Ren
                ' The values are passed in the grid's column order, so adding or moving a column
                ' requires this argument list to change with it.
                GridAplicaciones.Rows.Add(Trim(drD("MovimientoAplicacion")).Trim, Format(drD("Fecha_Documento"), "dd/MMM/yyyy"), drD("Parcialidad"), Format(drD("Fecha_Vence"), "dd/MMM/yyyy"), Format(drD("Fecha_Pago"), "dd/MMM/yyyy"),
                                          drD("DiasVencidos"), Trim(drD("Documento")), Format(drD("Fecha_Aplicacion"), "dd/MMM/yyyy"), Trim(drD("Movimiento")),
                                          drD("NoAplicacion"), drD("Estatus"), FormatNumber(drD("Cargo"), 2), FormatNumber(drD("Abono"), 2), Trim(drD("id_Usuario")), Format(drD("Fum"), "dd/MM/yyyy HH:mm:ss"))
                ' The row colour follows the status: blue for ACTUALIZAD, green for CAPTURA, and
                ' maroon for anything else.
                If drD("Estatus").ToString.Trim.ToUpper = "ACTUALIZAD" Then
                    GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightSkyBlue
                    GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                ElseIf drD("Estatus").ToString.Trim.ToUpper = "CAPTURA" Then
                    GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGreen
                    GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkBlue
                Else
                    GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Maroon
                    GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                End If

                ' These cell styles are applied after the row style, so they override it for the
                ' applying movement, the document, and the cargo and abono columns.
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("ColCve_Aplico").Style.BackColor = Color.Yellow
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("Documento").Style.BackColor = Color.LightSeaGreen

                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("ColCve_Aplico").Style.ForeColor = Color.Black
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("Documento").Style.ForeColor = Color.White

                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("Abono").Style.BackColor = Color.LightGreen
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("Abono").Style.ForeColor = Color.Black
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("Cargo").Style.BackColor = Color.LightPink
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("Cargo").Style.ForeColor = Color.Black
                Ren = Ren + 1
                ' The reader cannot know the number of rows in advance, so Maximum is raised just
                ' ahead of Value on each row to keep Value inside the bar's range.
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
            End While
        End If
        Cursor = Cursors.Default
        drD.Close()
        drD = Nothing
        Exit Sub
L0:
        Cursor = Cursors.Default
        If drD IsNot Nothing AndAlso Not drD.IsClosed Then drD.Close()
        drD = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGridDetalle )")
    End Sub

    Public Sub RellenaGridPoliza(sPoliza As String)
        On Error GoTo L0
        Dim Consulta As String
        ' Movements that are not ACTUALIZAD show the draft lines from PolizasCapturaDet. Posted
        ' movements show polizasdet joined to cuentasctb by company and account, which supplies
        ' nomcuenta. The draft table must therefore provide nomcuenta itself, because the grid
        ' reads it either way.
        If UCase(txtEstatus.Text) <> "ACTUALIZAD" Then
            Consulta = " Select * From PolizasCapturaDet "
            Consulta = Consulta & " Where Poliza = @Poliza"
            Consulta = Consulta & " Order By Renglon"
        Else
            Consulta = ""
            Consulta = Consulta & " SELECT polizasdet.*,              "
            Consulta = Consulta & " cuentasctb.nombre AS nomcuenta    "
            Consulta = Consulta & " From polizasdet, cuentasctb       "
            Consulta = Consulta & " Where polizasdet.id_empresa = cuentasctb.id_empresa "
            Consulta = Consulta & " And Polizasdet.id_cuentactb = cuentasctb.id_cuentactb "
            Consulta = Consulta & " And Poliza = @Poliza "
            Consulta = Consulta & " Order By Renglon                  "
        End If

        Dim Cmd As New SqlClient.SqlCommand(Consulta, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Poliza", sPoliza.ToString.Trim)
        Dim drD As SqlClient.SqlDataReader = Cmd.ExecuteReader
        Dim Ren As Integer = 0
        Cursor = Cursors.WaitCursor
        GridPoliza.Rows.Clear()
        Barra.Value = Ren

        If drD.HasRows Then
            While drD.Read
                GridPoliza.Rows.Add(drD("renglon"), Trim(drD("id_cuentactb")), Trim(drD("nomcuenta")), FormatNumber(drD("debe"), 2), FormatNumber(drD("haber"), 2), Trim(drD("Referencia")), Trim(drD("Concepto")))
                ' The row colour repeats the status test, so draft and posted lines can be told
                ' apart at a glance.
                If UCase(txtEstatus.Text) <> "ACTUALIZAD" Then
                    GridPoliza.Rows(GridPoliza.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightSlateGray
                    GridPoliza.Rows(GridPoliza.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                Else
                    GridPoliza.Rows(GridPoliza.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    GridPoliza.Rows(GridPoliza.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkBlue
                End If
                Ren = Ren + 1
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
            End While
        End If
        Cursor = Cursors.Default
        ' Once the loop has finished, the bar is filled completely, and the form title shows how
        ' many lines were loaded.
        Barra.Value = Barra.Maximum

        Me.Text = My.Application.Info.ProductName & " (" & Ren & ") Renglones "
        drD.Close()
        drD = Nothing
        Exit Sub
L0:
        Cursor = Cursors.Default
        drD = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGridDetalle )")
    End Sub

End Class
