' Loads one saved collection movement into the form and shows everything tied to it.
' TraerDatosMovimientoCobranza reads the movement header for the current company, fills the header
' controls and, only when a row is found, calls the three loaders in turn: applications grid,
' accounting entry grid and related CFDI list. The loaders share form state. txtEstatus and
' lblPoliza are filled by the header load before RellenaGridPoliza reads them, and both grids
' drive the same Barra progress bar. Every routine uses On Error GoTo, closes its reader and
' reports the error in a message box instead of throwing.
Imports System.Data.SqlClient

Partial Public Class frmRegistroCobranza
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the header query finds a row for Glb_Id_Empresa and the given
    ''' document key; a missing row or any error returns False.
    ''' </summary>
    Function TraerDatosMovimientoCobranza(ByVal MovimientoCob As String) As Boolean
        On Error GoTo TraerDatosMovimiento_Error

        ' Reset to 0 here and set to 1 only after a header row has been loaded.
        iOpcEx1 = 0
        Dim Strsql As String = ""

        ' Aplicado sums abono over active applications (estatus=1) made by this document,
        ' subtracting cargo only when Parcialidad is 0; a null Parcialidad counts as -1, so its
        ' cargo is ignored. Example: abono 500 and cargo 100 give 400 with Parcialidad 0, or 500
        ' with Parcialidad null. The Coalesce defaults fill in MXN currency, forma de pago '99'
        ' and empty strings.
        Strsql = " Select C.id_cliente, C.nombre,  C.rfc, " & _
                 "       S.fecha,S.fechapoliza,S.apl_contable, " & _
                 "       S.Cve_Documento as movimiento,       " & _
                 "       S.Id_CuentaBancos, s.id_sucursal, s.sEstatus AS ESTATUS, s.concepto, s.total,coalesce(s.total_mn,0) as total_mn,coalesce(s.total_ext,0) as  total_ext, s.apl_contable, s.poliza," & _
                 " Coalesce(s.c_Moneda,'MXN') as c_Moneda, s.tcambio, s.iva, s.tipocartera, B.id_banco," & _
                 " Coalesce(S.ChkPagoDls ,0) ChkPagoDls," & _
                 " Coalesce(s.referencia,'') as Referencia,Coalesce(S.c_FormaPago,'99') as c_FormaPago,Coalesce(S.NoCtaPago,'') as NoCtaPago,Coalesce(S.BancoOrigen,'')as BancoOrigen, coalesce(s.RfcBancoOrigen,'') as RfcBancoOrigen," & _
                 " (Select CoalEsce (Sum(CoalEsce(abono,0) - Case When CoalEsce(Parcialidad,-1)=0 Then CoalEsce(cargo,0) Else 0 End),0) From CLIAPLICACION     Where cve_aplico=s.Cve_Documento and estatus=1) As Aplicado    " & _
                 " From CLI_EdoCta S    " & _
                 " INNER JOIN Clientes C on C.Id_Cliente=S.Id_Cliente " & _
                 " INNER JOIN Ctabancos B on S.id_cuentabancos=B.id_cuenta  and B.Id_Empresa=S.Id_Empresa"
        Strsql &= " Where s.id_empresa=@IdEmpresa"
        Strsql &= " And s.Cve_Documento =@Movimiento"

        Dim SqlComm As New SqlCommand(Strsql, Glb_cnnServer)
        SqlComm.Parameters.AddWithValue("@IdEmpresa", Glb_Id_Empresa.ToString.Trim)
        ' A Nothing key is sent as an empty string, so it matches no row rather than passing
        ' DBNull.
        SqlComm.Parameters.AddWithValue("@Movimiento", If(MovimientoCob, ""))
        Dim rs As SqlDataReader = SqlComm.ExecuteReader()

        Dim sSucursal As String

        TraerDatosMovimientoCobranza = False

        If rs.HasRows = True Then
            ' Each row overwrites the same controls, so if several rows matched, the last one read
            ' stays on screen.
            While rs.Read
                TxtCliente.Text = Trim(rs("Id_Cliente"))
                TxtRfcCliente.Text = Trim(rs("Rfc"))
                TxtNombreCliente.Text = Trim(rs("Nombre"))
                TxtConcepto.Text = rs("Concepto").ToString.Trim

                CboBancos.SelectedValue = rs("id_banco")
                DpFecha.Value = CDate(rs("Fecha"))
                dpFContable.Value = CDate(rs("FechaPoliza"))
                sSucursal = Trim(rs("id_sucursal"))
                cboSucursal.Text = sSucursal
                txtMovimiento.Text = Trim(rs("Movimiento"))
                CboCuentas.SelectedValue = rs("Id_CuentaBancos")
                txtRfcBanco.Text = rs("RfcBancoOrigen")
                CboMoneda.SelectedValue = Trim(rs("c_moneda"))
                txtTipoCambio.Text = Trim(rs("tcambio"))
                chkPagoDls.Checked = IIf(rs("ChkPagoDls") = 1, True, False)

                ' The currency is read back from the combo just set. For MXN, total is the peso
                ' amount and total_ext the foreign one. Otherwise total is in the foreign currency
                ' and total_mn is its peso equivalent.
                If UCase(Trim(CboMoneda.SelectedValue)) = "MXN" Then
                    TxtTotalDepositoPesos.Text = FormatCurrency(rs("total"))
                    TxtTotalDepositoDolares.Text = FormatCurrency(rs("total_ext"))
                Else
                    TxtTotalDepositoDolares.Text = FormatCurrency(rs("total"))
                    TxtTotalDepositoPesos.Text = FormatCurrency(rs("total_mn"))
                End If

                TxtImporteAplicado.Text = rs("Aplicado")

                ' Pending amount is Total minus Aplicado, both in the document currency; for
                ' example 1000 − 400 shows 600.
                TxtImporteXaplicar.Text = rs("Total") - rs("Aplicado")

                txtEstatus.Text = rs("estatus").ToString.Trim.ToUpper
                lblPoliza.Text = rs("Poliza").ToString.Trim.ToUpper

                CboFormaPago.SelectedValue = rs("c_FormaPago")
                txtNoCtaPago.Text = rs("NoCtaPago").ToString.Trim
                CboBancos.SelectedValue = rs("BancoOrigen")

            End While

            TraerDatosMovimientoCobranza = True

            iOpcEx1 = 1

            ' ACTUALIZAD is compared in the spelling the data holds. Posted movements get a green
            ' frame and all others a white one.
            If UCase(txtEstatus.Text) <> "ACTUALIZAD" Then
                FrameVenta.BackColor = Color.White
            Else
                FrameVenta.BackColor = Color.LightGreen
            End If

            ' Runs after txtEstatus and lblPoliza are filled, because RellenaGridPoliza picks its
            ' source table from the status and is keyed by the poliza label.
            RellenaGridDetalle(MovimientoCob)

            RellenaGridPoliza(lblPoliza.Text)

            TraerListCFDIRelacionados(MovimientoCob)
        End If

        rs.Close()
        rs = Nothing

        Exit Function

TraerDatosMovimiento_Error:
        ' Closes the reader only if it was opened, so the connection can run later commands.
        If rs IsNot Nothing AndAlso Not rs.IsClosed Then rs.Close()
        rs = Nothing
        TraerDatosMovimientoCobranza = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerDatosMovimientoCobranza )")
    End Function

    ''' <summary>
    ''' Rebuilds dtRelCfdi, which must already define these three columns, and binds it to the list.
    ''' The list shows the related document key and uses the UUID as its value. With no rows, the
    ''' list is unbound.
    ''' </summary>
    Sub TraerListCFDIRelacionados(ByVal Movimiento As String)
        On Error GoTo _Err

        Dim strSql As String = "  Select Cve_Documento,Cve_Documento_Rel,UUID_Rel "
        strSql &= " FROM Cli_CFDI_Relacionados   "
        strSql &= " where Cve_Documento =@Movimiento"

        Dim sqlComm As New SqlCommand(strSql, Glb_cnnServer)
        sqlComm.Parameters.AddWithValue("@Movimiento", If(Movimiento, ""))
        Dim rs As SqlDataReader = sqlComm.ExecuteReader()

        ' Clearing first keeps rows of a previously loaded movement from mixing into this one.
        dtRelCfdi.Rows.Clear()

        Dim row As DataRow

        If rs.HasRows = True Then
            While rs.Read

                row = dtRelCfdi.NewRow

                row("Cve_Documento") = rs("Cve_Documento")
                row("Cve_Documento_Rel") = rs("Cve_Documento_Rel")
                row("UUID_Rel") = rs("UUID_Rel")

                dtRelCfdi.Rows.Add(row)

            End While

            listCfdiRelacionados.DataSource = dtRelCfdi

            listCfdiRelacionados.DisplayMember = "Cve_Documento_Rel"

            listCfdiRelacionados.ValueMember = "UUID_Rel"
        Else

            listCfdiRelacionados.DataSource = Nothing

        End If

        rs.Close()
        rs = Nothing

        Exit Sub

_Err:
        ' Restores the cursor in case the failure left it changed.
        Cursor = Cursors.Default
        If rs IsNot Nothing AndAlso Not rs.IsClosed Then rs.Close()
        rs = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerListCFDIRelacionados )")
    End Sub

    ''' <summary>
    ''' Fills GridAplicaciones with every application whose cve_aplico is this movement, joined to
    ''' the charged document for its due and payment dates.
    ''' </summary>
    Sub RellenaGridDetalle(ByVal Movimiento As String)
        On Error GoTo tErr
        Dim strSql As String

        ' When a document has no payment date, today is used, so DiasVencidos counts days overdue
        ' up to now. A document due ten days ago and still unpaid shows 10, and one not yet due
        ' shows a negative number. Status 1 maps to ACTUALIZAD, 0 to CANCELADO and anything else
        ' to CAPTURA.
        strSql = " Select  A.cve_movimiento as MovimientoAplicacion,A.Fecha_Documento,A.Fecha_Aplicacion,A.cve_documento as Documento,C.FechaVence as Fecha_Vence,Coalesce(C.FechaPago,getdate()) as Fecha_Pago,DATEDIFF(D,C.fechavence,coalesce(C.FechaPago,getdate()) ) As DiasVencidos, " & _
             " Case A.estatus When 1 then 'ACTUALIZAD' WHEN 0 THEN 'CANCELADO' ELSE 'CAPTURA' END AS ESTATUS,A.Parcialidad," & _
             " A.cve_aplico as  Movimiento,A.numero as NoAplicacion,A.Cargo,A.Abono,A.Id_Usuario,A.Fum" & _
             " from cliaplicacion A Inner join CLI_EdoCta C on C.cve_documento = A.cve_documento " & _
             " where " & _
                " A.CVE_APLICO= @Movimiento"

        Dim SqlComm As New SqlCommand(strSql, Glb_cnnServer)
        SqlComm.Parameters.AddWithValue("@Movimiento", Movimiento.ToString.Trim)
        Dim rs As SqlDataReader = SqlComm.ExecuteReader()

        Dim ilin As Integer = 0

        Cursor = Cursors.WaitCursor

        ' Existing rows are removed so a reload replaces the grid instead of appending to it.
        GridAplicaciones.Rows.Clear()

        Barra.Value = 0

        If rs.HasRows = True Then
            While rs.Read
                Barra.Value = ilin

                ' Values are positional and must follow the grid's column order. Dates are
                ' formatted as text, so the grid sorts them as strings.
                GridAplicaciones.Rows.Add(Trim(rs("MovimientoAplicacion")).Trim,
                                      Format(rs("Fecha_Documento"), "dd/MMM/yyyy"),
                                      rs("Parcialidad"),
                                      Format(rs("Fecha_Vence"), "dd/MMM/yyyy"),
                                      Format(rs("Fecha_Pago"), "dd/MMM/yyyy"),
                                      rs("DiasVencidos"),
                                      Trim(rs("Documento")),
                                      Format(rs("Fecha_Aplicacion"), "dd/MMM/yyyy"),
                                      Trim(rs("Movimiento")),
                                      rs("NoAplicacion"),
                                      rs("Estatus"),
                                      FormatNumber(rs("Cargo"), 2),
                                      FormatNumber(rs("Abono"), 2),
                                      Trim(rs("id_Usuario")),
                                      Format(rs("Fum"), "dd/MM/yyyy HH:mm:ss"))

                ' Row colours follow the status text built in the query: blue for posted, green
                ' for captured, maroon for cancelled.
                If rs("Estatus").ToString.Trim.ToUpper = "ACTUALIZAD" Then
                    GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightSkyBlue
                    GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                ElseIf rs("Estatus").ToString.Trim.ToUpper = "CAPTURA" Then
                    GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGreen
                    GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkBlue
                Else
                    GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Maroon
                    GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                End If

                ' These cells are addressed by column name, so renaming a grid column breaks this
                ' styling at run time.
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("ColCve_Aplico").Style.BackColor = Color.Yellow
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("Documento").Style.BackColor = Color.LightSeaGreen

                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("ColCve_Aplico").Style.ForeColor = Color.Black
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("Documento").Style.ForeColor = Color.White

                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("Abono").Style.BackColor = Color.LightGreen
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("Abono").Style.ForeColor = Color.Black

                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("Cargo").Style.BackColor = Color.LightPink
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("Cargo").Style.ForeColor = Color.Black

                ilin += 1

                ' A forward-only reader gives no row count, so Maximum is raised one step ahead
                ' each pass to keep Value within range.
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
            End While
        End If

        Cursor = Cursors.Default

        rs.Close()
        rs = Nothing

        Exit Sub

tErr:
        Cursor = Cursors.Default
        If rs IsNot Nothing AndAlso Not rs.IsClosed Then rs.Close()
        rs = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGridDetalle )")

    End Sub

    ''' <summary>
    ''' Reads the accounting entry lines. A movement not yet ACTUALIZAD reads PolizasCapturaDet. A
    ''' posted one reads polizasdet joined to cuentasctb on company and account, with the account
    ''' name as nomcuenta. It depends on txtEstatus having been filled by the header load.
    ''' </summary>
    Sub RellenaGridPoliza(ByVal sPoliza As String)
        On Error GoTo tErr
        Dim strSql As String

        If UCase(txtEstatus.Text) <> "ACTUALIZAD" Then
            strSql = " Select * From PolizasCapturaDet "
            strSql &= " Where Poliza = @Poliza"
            strSql &= " Order By Renglon"
        Else
            strSql = ""
            strSql &= " SELECT polizasdet.*,              " & vbCrLf
            strSql &= " cuentasctb.nombre AS nomcuenta    " & vbCrLf
            strSql &= " From polizasdet, cuentasctb       " & vbCrLf
            strSql &= " Where polizasdet.id_empresa = cuentasctb.id_empresa " & vbCrLf
            strSql &= " And Polizasdet.id_cuentactb = cuentasctb.id_cuentactb " & vbCrLf
            strSql &= " And Poliza = @Poliza " & vbCrLf
            strSql &= " Order By Renglon                  " & vbCrLf
        End If

        Dim SqlComm As New SqlCommand(strSql, Glb_cnnServer)
        SqlComm.Parameters.AddWithValue("@Poliza", sPoliza.ToString.Trim)
        Dim rs As SqlDataReader = SqlComm.ExecuteReader()

        Dim ilin As Integer = 0

        Cursor = Cursors.WaitCursor

        GridPoliza.Rows.Clear()
        ' The bar restarts at 0 for this grid; its Maximum keeps whatever value the applications
        ' grid left.
        Barra.Value = ilin

        If rs.HasRows = True Then
            While rs.Read

                ' Positional values in grid column order: line number, account, account name,
                ' debit, credit, reference, concept.
                GridPoliza.Rows.Add(rs("renglon"),
                                        Trim(rs("id_cuentactb")),
                                        Trim(rs("nomcuenta")),
                                        FormatNumber(rs("debe"), 2),
                                        FormatNumber(rs("haber"), 2),
                                        Trim(rs("Referencia")),
                                        Trim(rs("Concepto")))

                ' Draft lines are slate grey and posted lines light yellow, so the source table is
                ' visible at a glance.
                If UCase(txtEstatus.Text) <> "ACTUALIZAD" Then
                    GridPoliza.Rows(GridPoliza.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightSlateGray
                    GridPoliza.Rows(GridPoliza.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                Else
                    GridPoliza.Rows(GridPoliza.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    GridPoliza.Rows(GridPoliza.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkBlue
                End If

                ilin = ilin + 1

                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1

            End While
        End If

        Cursor = Cursors.Default
        ' Forces the bar to full even when no rows were read.
        Barra.Value = Barra.Maximum

        ' The window title reports how many entry lines were loaded.
        Me.Text = My.Application.Info.ProductName & " (" & ilin & ") Renglones "

        rs.Close()
        rs = Nothing

        Exit Sub

tErr:
        Cursor = Cursors.Default
        ' Same cleanup as the other loaders: cursor back to default and the reader closed if still
        ' open.
        If rs IsNot Nothing AndAlso Not rs.IsClosed Then rs.Close()
        rs = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGridDetalle )")
    End Sub
End Class
