' Handles one collection movement on the form: cancelling the selected grid row, and loading one
' movement's header, applications and accounting entries into the form's controls. Control goes
' from TraerDatosMovimientoCobranza into RellenaGridDetalle and then RellenaGridPoliza. The status
' text "CAPTURA" or "ACTUALIZAD" decides the behaviour: direct cancellation or an authorization
' request, the row colours, and which poliza table is read. The methods share the connection
' Glb_cnnServer, the progress bar Barra and form-level fields such as MovimientoCob. Runtime
' errors jump through On Error to a handler that shows Err.Description in a message box.
Partial Public Class frmRegistroCompensasion
    Inherits System.Windows.Forms.Form

    Private Sub cmdEliminar_Click(sender As Object, e As EventArgs) Handles cmdEliminar.Click

        Dim NumGrid As Integer
        ' AccionMovimientoCob is set before any check, so it keeps this value even when the
        ' handler exits early.
        AccionMovimientoCob = 4
        ' A missing current row makes Grid.CurrentRow Nothing, which raises an error here and
        ' lands in the handler below instead of the NumGrid check.
        On Error GoTo OpcionErrMsg
        NumGrid = Grid.CurrentRow.Index
        If NumGrid < 0 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        MovimientoCob = Grid.Rows(NumGrid).Cells("ColMovimiento").Value
        ' A first element of "0" means the movement was not found. Elements 1, 2, 4 and 5 are
        ' copied into form-level fields that other code in the form can read.
        Dim datosMov() As String = DameEstatusCLI_EdoCta(MovimientoCob)
        If datosMov(0) = "0" Then
            MsgBox("No se ha podido localizado informacion para el movimiento : " & MovimientoCob, MsgBoxStyle.Exclamation, "Error al verificar datos del Movimiento")
            Exit Sub
        End If
        EstatusMovimientoCob = datosMov(1)
        sPoliza = datosMov(2)
        sAutorizado = datosMov(4)
        sAccion = datosMov(5)
        ' The status must match the stored text exactly. Only CAPTURA is cancelled directly,
        ' ACTUALIZAD goes through an authorization request, and any other status ends the handler
        ' with no message.
        If EstatusMovimientoCob = "CAPTURA" Then
            If (MsgBox("Deseas Eliminar  el Movimiento de Cobranza : " & Trim(MovimientoCob) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar")) = MsgBoxResult.Yes Then
                Dim sMotivo As String
                sMotivo = InputBox("Razon de Cancelacion:", "Cancelar Movimiento : " & MovimientoCob.Trim)
                ' Pressing Cancel in the InputBox also yields an empty string, so it aborts here
                ' the same way a blank reason does.
                If Microsoft.VisualBasic.Len(sMotivo.Trim) = 0 Then
                    MsgBox("La operacion solicitada ha sido cancelada ", vbExclamation + vbOKOnly, "Cancelacion de Movimiento")
                    Exit Sub
                End If
                ' The limit is checked on the untrimmed text, so trailing spaces count toward the
                ' 200 characters, while the trimmed reason is what gets sent.
                If Microsoft.VisualBasic.Len(sMotivo) > 200 Then
                    MsgBox("La Razon de cancelacion  es demasiado extensa, intente nuevamente ", vbExclamation + vbOKOnly, "Cancelacion de Movimiento")
                    Exit Sub
                End If
                ' A False result ends the handler without the success message or a grid refresh.
                If Not CLI_SP_CancelaRegistroCobranza(MovimientoCob.ToString.Trim, sMotivo.Trim) Then
                    Exit Sub
                End If
                MsgBox("El movimiento " & MovimientoCob.Trim & " se cancelo satisfactoriamente ", vbExclamation + vbOKOnly, "Atencion")
                ' The grid is reloaded so the cancelled movement shows its new state.
                RellenaGrid()
            End If
        Else
            If EstatusMovimientoCob = "ACTUALIZAD" Then
                ' The lookup is keyed by movement, table "CLI_EdoCta" and action "CANCELAR". If a
                ' request already exists, the user can still choose to send another.
                If ExisteCliSolicitudAutorizacion(MovimientoCob, "CLI_EdoCta", "CANCELAR") Then '---( validamos si actualmente el movimento no ha sido solicitado pero no autorizado via email. )----
                    If (MsgBox("Ya existe una Solicitud de Cancelacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Solicitud de Autorizacion ")) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
                ' The authorization form is filled from the selected row's cells. Each cell value
                ' must exist under these column names or an error goes to the handler.
                FrmCliSolicitaAutorizacion.txtTipoAutorizacion.Text = "CANCELAR"
                FrmCliSolicitaAutorizacion.txtDocumento.Text = Grid.Rows(NumGrid).Cells("ColTipo").Value
                FrmCliSolicitaAutorizacion.txtId_Cliente.Text = Grid.Rows(NumGrid).Cells("ColId_Cliente").Value
                FrmCliSolicitaAutorizacion.TxtCliente.Text = Grid.Rows(NumGrid).Cells("ColNombreCliente").Value
                FrmCliSolicitaAutorizacion.txt_Id_Sucursal.Text = Grid.Rows(NumGrid).Cells("ColId_Sucursal").Value
                FrmCliSolicitaAutorizacion.txtTotal.Text = Grid.Rows(NumGrid).Cells("ColTotal").Value
                FrmCliSolicitaAutorizacion.txtTabla.Text = "CLI_EdoCta"
                FrmCliSolicitaAutorizacion.txtMovimiento.Text = MovimientoCob
                FrmCliSolicitaAutorizacion.txtConcepto.Text = Grid.Rows(NumGrid).Cells("ColConcepto").Value
                ' The request time is written day-first with 24-hour time.
                FrmCliSolicitaAutorizacion.txtFechaSolicitud.Text = Format$(Date.Now, "dd/MM/yyyy HH:mm:ss")
                FrmCliSolicitaAutorizacion.BackColor = System.Drawing.Color.Maroon
                FrmCliSolicitaAutorizacion.Opacity = 0.9
                ' ShowDialog blocks until the authorization form closes, and the handler then ends
                ' without refreshing the grid.
                FrmCliSolicitaAutorizacion.ShowDialog()

            End If
        End If

        Exit Sub
OpcionErrMsg:
        MsgBox(Err.Description, vbOKOnly, "Error ( Cancelar Registro Cobranza )")
    End Sub

    ''' <summary>
    ''' Fills the form's controls from one movement of the current company. Returns True when at
    ''' least one row matched, and False on no match or on any error.
    ''' </summary>
    Public Function TraerDatosMovimientoCobranza(ByVal MovimientoCob As String) As Boolean
        Dim Rs As SqlClient.SqlDataReader

        On Error GoTo OpcionErrMsg
        ' iOpcEx1 starts at 0 and becomes 1 only after rows are loaded, so it stays 0 on no match
        ' or error.
        iOpcEx1 = 0
        Dim sSql As String
        sSql = ""
        sSql = " Select C.id_cliente, C.nombre,  C.rfc,     S.fecha,   S.apl_contable,    S.Cve_Documento as movimiento,      "
        sSql = sSql & " S.Id_CuentaBancos, s.id_sucursal, s.sEstatus AS ESTATUS, s.concepto, s.total,coalesce(s.total_mn,0) as total_mn,coalesce(s.total_ext,0) as  total_ext, s.apl_contable, s.poliza,"
        sSql = sSql & " s.moneda, s.tcambio, s.iva, s.tipocartera, B.id_banco,"
        sSql = sSql & " Coalesce(s.referencia,'') as Referencia,Coalesce(s.MetodoPago,'99') as MetodoPago,Coalesce(S.NoCtaPago,'') as NoCtaPago,Coalesce(S.BancoOrigen,'')as BancoOrigen, "
        ' Aplicado adds every abono and subtracts the cargo only where Parcialidad is 0. A null
        ' Parcialidad is treated as -1, so its cargo is not subtracted. For example, rows (abono
        ' 100, cargo 20, Parcialidad 0) and (abono 50, cargo 10, null) give 80 + 50 = 130. Only
        ' rows with estatus 1 count.
        sSql = sSql & " (Select CoalEsce (Sum(CoalEsce(abono,0) - Case When CoalEsce(Parcialidad,-1)=0 Then CoalEsce(cargo,0) Else 0 End),0) From CLIAPLICACION     Where cve_aplico=s.Cve_Documento and estatus=1) As Aplicado    "
        sSql = sSql & " From CLI_EdoCta S    "
        sSql = sSql & " INNER JOIN Clientes C on C.Id_Cliente=S.Id_Cliente"
        sSql = sSql & " INNER JOIN Ctabancos B on S.id_cuentabancos=B.id_cuenta  "
        sSql = sSql & " Where s.id_empresa=@Id_Empresa"
        sSql = sSql & " And s.Cve_Documento =@Movimiento"
        Dim cmdBuscar = New SqlClient.SqlCommand(sSql, Glb_cnnServer)
        cmdBuscar.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa.ToString.Trim)
        ' A Nothing movement is sent as an empty string, so the query runs and simply matches no
        ' row.
        cmdBuscar.Parameters.AddWithValue("@Movimiento", If(MovimientoCob, ""))
        Rs = cmdBuscar.ExecuteReader
        TraerDatosMovimientoCobranza = False

        If Rs.HasRows Then
            ' If more than one row matches, each row overwrites the controls and the last one
            ' wins.
            Do While Rs.Read()
                TxtCliente.Text = Trim(Rs("Id_Cliente"))
                TxtRfcCliente.Text = Trim(Rs("Rfc"))
                TxtNombreCliente.Text = Trim(Rs("Nombre"))
                TxtConcepto.Text = Rs("Concepto").ToString.Trim
                ' This value is overwritten by BancoOrigen at the end of the loop, so the combo
                ' ends up showing BancoOrigen.
                CboBancos.Text = Rs("id_banco")
                txtReferencia.Text = Rs.Item("referencia")
                DpFecha.Value = Rs("Fecha")
                cboSucursal.Text = Trim(Rs("id_sucursal"))
                txtMovimiento.Text = Trim(Rs("Movimiento"))
                CboAsistenteContable.Text = Trim(Rs("apl_contable"))
                ' The account is chosen by value, so Id_CuentaBancos must match a value in the
                ' CboCuentas data source.
                CboCuentas.SelectedValue = Rs("Id_CuentaBancos")
                CboMoneda.Text = Trim(Rs("moneda"))
                txtTipoCambio.Text = Trim(Rs("tcambio"))

                ' In pesos, total is the peso amount and total_ext the foreign amount. Otherwise
                ' total is the foreign amount and total_mn its peso equivalent. Null total_mn or
                ' total_ext arrive as 0 through Coalesce.
                If UCase(Trim(CboMoneda.Text)) = "PESOS" Then
                    TxtTotalDepositoPesos.Text = FormatCurrency(Rs("total"))
                    TxtTotalDepositoDolares.Text = FormatCurrency(Rs("total_ext"))
                Else
                    TxtTotalDepositoDolares.Text = FormatCurrency(Rs("total"))
                    TxtTotalDepositoPesos.Text = FormatCurrency(Rs("total_mn"))
                End If
                TxtImporteAplicado.Text = Rs("Aplicado")
                ' The pending amount is the raw total minus the applied amount, e.g. 1000 - 130 =
                ' 870, in the movement's own currency.
                TxtImporteXaplicar.Text = (Rs("Total") - Rs("Aplicado"))
                txtEstatus.Text = Rs("estatus").ToString.Trim.ToUpper
                lblPoliza.Text = Rs("Poliza").ToString.Trim.ToUpper
                cboMetodoPago.SelectedValue = Rs("MetodoPago")
                txtNoCtaPago.Text = Rs("NoCtaPago").ToString.Trim
                CboBancos.Text = Rs("BancoOrigen")
            Loop

            TraerDatosMovimientoCobranza = True

            iOpcEx1 = 1
            If UCase(txtEstatus.Text) <> "ACTUALIZAD" Then
                FrameVenta.BackColor = System.Drawing.Color.White
            Else
                FrameVenta.BackColor = System.Drawing.Color.LightGreen
            End If
            ' The grids load only after txtEstatus is set, because RellenaGridPoliza picks its
            ' table from that text.
            RellenaGridDetalle(MovimientoCob)
            RellenaGridPoliza(lblPoliza.Text)


        End If
        Rs.Close()
        Rs = Nothing
        Exit Function
OpcionErrMsg:
        ' The reader is closed only if it was opened and is still open.
        If Rs IsNot Nothing AndAlso Not Rs.IsClosed Then Rs.Close()
        Rs = Nothing
        TraerDatosMovimientoCobranza = False
        MsgBox(Err.Description, vbOKOnly, "Error ( TraerDatosMovimientoCobranza )")
    End Function

    ''' <summary>
    ''' Reloads GridAplicaciones with every application whose cve_aplico equals the movement and
    ''' colours each row by status.
    ''' </summary>
    Sub RellenaGridDetalle(ByVal Movimiento As String)
        Dim Rs As SqlClient.SqlDataReader
        Dim Fila As Integer
        On Error GoTo OpcionErrMsg
        Dim sSql As String

        ' DiasVencidos counts days from due date to payment date. A due date of the 10th paid on
        ' the 25th gives 15, and an early payment gives a negative number.
        sSql = " Select  A.cve_movimiento as MovimientoAplicacion,A.Fecha_Documento,A.Fecha_Aplicacion,A.cve_documento as Documento,C.FechaVence as Fecha_Vence,C.FechaPago as Fecha_Pago,DATEDIFF(D,C.fechavence,C.FechaPago) As DiasVencidos, "
        ' Status 1 becomes ACTUALIZAD, 0 becomes CANCELADO, and any other value, including null,
        ' becomes CAPTURA.
        sSql = sSql & " Case A.estatus When 1 then 'ACTUALIZAD' WHEN 0 THEN 'CANCELADO' ELSE 'CAPTURA' END AS ESTATUS,    "
        sSql = sSql & " A.cve_aplico as  Movimiento,A.numero as NoAplicacion,A.Cargo,A.Abono,A.Id_Usuario,A.Fum"
        sSql = sSql & " from cliaplicacion A Inner join CLI_EdoCta C on C.cve_documento = A.cve_documento "
        sSql = sSql & " where "
        sSql = sSql & " A.CVE_APLICO= @Movimiento"
        Dim cmdBuscar = New SqlClient.SqlCommand(sSql, Glb_cnnServer)
        cmdBuscar.Parameters.AddWithValue("@Movimiento", Movimiento.ToString.Trim)
        Rs = cmdBuscar.ExecuteReader
        Fila = 0
        Me.Cursor = Cursors.WaitCursor
        ' The grid is cleared first, so a movement with no applications leaves it empty.
        GridAplicaciones.Rows.Clear()
        Barra.Value = 0
        If Rs.HasRows Then
            Do While Rs.Read()
                Barra.Value = Fila
                ' The values are added by position, so their order must match the column order of
                ' GridAplicaciones.
                GridAplicaciones.Rows.Add(Trim(Rs("MovimientoAplicacion")).Trim, Format(Rs("Fecha_documento"), "dd/MMM/yyyy"), Format(Rs("Fecha_Vence"), "dd/MMM/yyyy") _
                                          , Format(Rs("Fecha_Pago"), "dd/MMM/yyyy"), Rs("DiasVencidos"), Trim(Rs("Documento")), Format(Rs("Fecha_Aplicacion"), "dd/MMM/yyyy"), Trim(Rs("Movimiento")), Rs("NoAplicacion"), Rs("Estatus"), FormatNumber(Rs("Cargo"), 2), FormatNumber(Rs("Abono"), 2), Trim(Rs("id_Usuario")), Format(Rs("Fum"), "dd/MM/yyyy HH:mm:ss"))
                ' ACTUALIZAD rows are sky blue, CAPTURA rows light green, and anything else, i.e.
                ' CANCELADO, maroon with white text.
                If Rs("Estatus").ToString.Trim.ToUpper = "ACTUALIZAD" Then
                    GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightSkyBlue
                    GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                ElseIf Rs("Estatus").ToString.Trim.ToUpper = "CAPTURA" Then
                    GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGreen
                    GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkBlue
                Else
                    GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Maroon
                    GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                End If
                ' These cell colours override the row style for the key, document, charge and
                ' payment columns whatever the status.
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("ColCve_Aplico").Style.BackColor = Color.Yellow
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("Documento").Style.BackColor = Color.LightSeaGreen
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("ColCve_Aplico").Style.ForeColor = Color.Black
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("Documento").Style.ForeColor = Color.White
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("Abono").Style.BackColor = Color.LightGreen
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("Abono").Style.ForeColor = Color.Black
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("Cargo").Style.BackColor = Color.LightPink
                GridAplicaciones.Rows(GridAplicaciones.Rows.Count - 1).Cells("Cargo").Style.ForeColor = Color.Black
                Fila = Fila + 1
                ' Maximum grows one step ahead before Value is raised, so Value never goes past
                ' Maximum. On row 1 Value 0 becomes Maximum 1 and Value 1.
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
            Loop
        End If
        Me.Cursor = Cursors.Default
        Rs.Close()
        Rs = Nothing
        Exit Sub
OpcionErrMsg:
        Me.Cursor = Cursors.Default
        If Rs IsNot Nothing AndAlso Not Rs.IsClosed Then Rs.Close()
        Rs = Nothing
        MsgBox(Err.Description, vbOKOnly, "Error ( RellenaGridDetalle )")
    End Sub

    ''' <summary>
    ''' Loads the accounting entries of a poliza into GridPoliza and shows the entry count in the
    ''' form title.
    ''' </summary>
    Sub RellenaGridPoliza(ByVal sPoliza As String)
        Dim Rs As SqlClient.SqlDataReader
        Dim Fila As Integer
        On Error GoTo OpcionErrMsg

        Dim sSql As String
        ' Anything other than ACTUALIZAD reads the captured poliza rows. An updated movement reads
        ' the posted rows joined to cuentasctb by company and account to get the account name.
        If UCase(txtEstatus.Text) <> "ACTUALIZAD" Then
            sSql = " Select * From PolizasCapturaDet "
            sSql = sSql & " Where Poliza = @Poliza"
            sSql = sSql & " Order By Renglon"
        Else
            sSql = ""
            sSql = sSql & " SELECT polizasdet.*,              "
            sSql = sSql & " cuentasctb.nombre AS nomcuenta    "
            sSql = sSql & " From polizasdet, cuentasctb       "
            sSql = sSql & " Where polizasdet.id_empresa = cuentasctb.id_empresa "
            sSql = sSql & " And Polizasdet.id_cuentactb = cuentasctb.id_cuentactb "
            sSql = sSql & " And Poliza = @Poliza "
            sSql = sSql & " Order By Renglon                  "
        End If
        Dim cmdBuscar = New SqlClient.SqlCommand(sSql, Glb_cnnServer)
        cmdBuscar.Parameters.AddWithValue("@Poliza", sPoliza.ToString.Trim)
        Rs = cmdBuscar.ExecuteReader
        Fila = 0
        Me.Cursor = Cursors.WaitCursor
        GridPoliza.Rows.Clear()
        Barra.Value = Fila
        If Rs.HasRows Then
            Do While Rs.Read()
                ' Both queries must return renglon, id_cuentactb, nomcuenta, debe, haber,
                ' Referencia and Concepto, since each row reads those names.
                GridPoliza.Rows.Add(Rs("renglon"), Trim(Rs("id_cuentactb")), Trim(Rs("nomcuenta")), FormatNumber(Rs("debe"), 2), FormatNumber(Rs("haber"), 2), Trim(Rs("Referencia")), Trim(Rs("Concepto")))
                If UCase(txtEstatus.Text) <> "ACTUALIZAD" Then
                    GridPoliza.Rows(GridPoliza.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightSlateGray
                    GridPoliza.Rows(GridPoliza.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                Else
                    GridPoliza.Rows(GridPoliza.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    GridPoliza.Rows(GridPoliza.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkBlue
                End If
                Fila = Fila + 1
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
            Loop
        End If
        Me.Cursor = Cursors.Default
        ' The bar is filled when loading ends, even if no rows were read.
        Barra.Value = Barra.Maximum
        ' Fila holds the number of rows loaded, e.g. " (3) Renglones " after three entries.
        Me.Text = My.Application.Info.ProductName & " (" & Fila & ") Renglones "
        Rs.Close()
        Rs = Nothing
        Exit Sub
OpcionErrMsg:
        Me.Cursor = Cursors.Default
        If Rs IsNot Nothing AndAlso Not Rs.IsClosed Then Rs.Close()
        Rs = Nothing
        MsgBox(Err.Description, vbOKOnly, "Error ( RellenaGridDetalle )")
    End Sub

End Class
