' Queries the current company's treasury deposits (series TESO) and lists them in the form's grid,
' then drives the toolbar actions for the selected deposit: new entry, edit, view, cancellation
' and export. EstableceSql turns the consultation filters into a SQL string, and RellenaGrid runs
' it, colours each row by status and appends a yellow totals row. The edit, view and delete
' handlers take the document key from the ColMovimiento cell of the current row and store it in
' MovimientoCob. They also set the numeric mode AccionMovimientoCob (1 new, 2 edit, 3 view, 4
' delete, 10 correction) before loading data or switching controls.
Imports System.Data.SqlClient
Imports System.Math
Partial Public Class frmRegistroCobranzaGerente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts from a fixed join of CLI_EdoCta with its client and its bank account in the same
    ''' company, limited to the global company and series TESO. It then appends one AND clause per
    ''' active filter and ends with the ordering. Text values are embedded as literals with single
    ''' quotes doubled.
    ''' </summary>
    Private Function EstableceSql() As String
        Dim Sql As String = ""
        Sql = " Select Coalesce(S.TempAccion,'') as Accion,Coalesce(S.TempAutorizado,'') as Autorizado,B.id_cuenta, "
        Sql &= " b.Cuenta,     "
        Sql &= " b.Nombre,     "
        Sql &= " s.Cve_Documento as movimiento, "
        Sql &= " s.id_sucursal,"
        Sql &= " s.sEstatus ESTATUS,    "
        Sql &= " s.fecha,s.fechapoliza,    "
        Sql &= " c.id_cliente, "
        Sql &= " c.nombre as Nombrecliente,C.RFC,"
        Sql &= " s.tipodoc as tipo,"
        Sql &= " coalesce(s.CFDI_UUID,'') as UUID,coalesce(cfdi_canc_acuse,'') as cfdi_canc_acuse, "
        Sql &= " s.moneda,"
        Sql &= " s.total,"
        Sql &= " s.tcambio,    "
        Sql &= " s.concepto,   "
        Sql &= " s.fum,        "
        Sql &= " s.id_usuario ,Coalesce(S.Poliza,'') as Poliza,Coalesce(S.PolizaCancelacion,'') as CPoliza, "
        Sql &= " coalesce(S.c_ClaveCancelacion,'') as c_ClaveCancelacion,"
        Sql &= " coalesce(S.RazonCancelacion ,'') as RazonCancelacion,"
        ' Yields the UUID of an active (estatus=1) type '04' relation that points at this
        ' document, or an empty string when there is none.
        Sql &= " Coalesce((select uuid  from CLI_CFDI_Relacionados where c_TipoRelacion ='04' and Cve_Documento_Rel = S.Cve_Documento  and estatus=1),'') as UUID_RelCANC "
        Sql &= " From CLI_EdoCta S    "
        Sql &= " INNER JOIN Clientes C on C.Id_Cliente=S.Id_Cliente "
        Sql &= " INNER JOIN Ctabancos B on S.id_cuentabancos=B.id_cuenta and B.Id_Empresa =S.Id_Empresa "
        Sql &= " Where s.id_empresa='" & Glb_Id_Empresa.ToString.Trim & "'"
        Sql &= " And s.SERIE ='TESO'"


        If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
            Sql &= " And s.c_Moneda     = '" & Trim(cboMonedaConsulta.SelectedValue).Replace("'", "''") & "'"
        End If
        If TxtClienteConsulta.Text.Trim.Length > 0 Then
            Sql &= " And s.id_cliente     = '" & TxtClienteConsulta.Text.Trim.Replace("'", "''") & "'"
        End If
        If chkPorCuentaBancaria.Checked Then
            ' Applies only when the checkbox is on and the selected account id is positive. The id
            ' is appended unquoted, as a number.
            If CboCuentasConsultas.SelectedValue > 0 Then
                Sql &= " And s.Id_CuentaBancos     = " & CboCuentasConsultas.SelectedValue
            End If
        End If
        If CboSucursalesConsultas.Text.Trim.ToUpper <> "TODAS" And CboSucursalesConsultas.Text.Trim.Length > 0 Then
            Sql &= " And s.id_sucursal = '" & CboSucursalesConsultas.Text.Trim.Replace("'", "''") & "'"
        End If
        If Not UCase(Trim(CboEstatusConsulta.Text)) = "TODOS" Then
            Sql += " And s.sestatus= '" & Trim(CboEstatusConsulta.Text).Replace("'", "''") & "'"
        End If
        ' The date range is always applied and covers whole days, from 00:00:00 of the start date
        ' to 23:59:59 of the end date, written as yyyy/MM/dd.
        Sql &= " And s.Fecha >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00'"
        Sql &= " And s.Fecha <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59' "

        ' Keeps only rows whose UUID is null or blank, i.e. not yet stamped.
        If chkFactPendTimbrar.Checked Then
            Sql &= " and len(rtrim(Coalesce(S.CFDI_UUID,''))) =0 "
        End If
        Sql &= " Order by S.Fecha,S.Id_Cuentabancos "
        EstableceSql = Sql
    End Function
    ''' <summary>
    ''' Runs EstableceSql's query on Glb_cnnServer, clears the grid and adds one row per record
    ''' while summing Total. It then adds a totals row and puts the record count in the title. On
    ''' any error the handler restores the cursor, closes the reader and shows the message.
    ''' </summary>
    Public Sub RellenaGrid()
        On Error GoTo Err_Renamed
        Dim Sql As String
        Dim Total As Decimal
        Total = 0
        Sql = ""
        Sql = EstableceSql()
        Dim Cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer())
        Dim Dr As SqlClient.SqlDataReader
        Dr = Cmd.ExecuteReader()
        Dim Rg As Integer = 0
        Me.Cursor = Cursors.WaitCursor
        Grid.Rows.Clear()
        Dim Accion As String = ""
        Dim Autorizado As String = ""
        Barra.Value = 0
        If Dr.HasRows Then
            Do While Dr.Read()
                Barra.Value = Rg
                ' CAPTURA rows always show the action ACTUALIZAR with no authorization. Other
                ' statuses show the stored TempAccion and TempAutorizado.
                If Trim(Dr.Item("Estatus")) = "CAPTURA" Then        ''la Columna "Estatus" esta compartida por el gridview
                    Accion = "ACTUALIZAR"
                    Autorizado = ""
                Else
                    Autorizado = Trim(Dr.Item("Autorizado"))
                    Accion = Trim(Dr.Item("Accion"))
                End If

                ' Values are passed by position, so this list must follow the grid's column order
                ' exactly. Adding or moving a column means editing it here. Amounts and exchange
                ' rate go in as two-decimal text, not numbers.
                Grid.Rows.Add(Accion, Autorizado, Dr.Item("id_Cuenta"),
                            Trim(Dr.Item("Cuenta")), Trim(Dr.Item("Nombre")),
                              Trim(Dr.Item("Movimiento")), Trim(Dr.Item("id_Sucursal")),
                            Trim(Dr.Item("Estatus")), Trim(Dr.Item("UUID")), Trim(Dr.Item("cfdi_canc_acuse")), Format(Dr.Item("Fecha"), "dd/MMM/yyyy"),
                             Format(Dr.Item("FechaPoliza"), "dd/MMM/yyyy"),
                            Trim(Dr.Item("Id_Cliente")), Trim(Dr.Item("NombreCliente")), Trim(Dr.Item("Tipo")), Trim(Dr.Item("Moneda")),
                            FormatNumber(Dr.Item("tcambio"), 2, , , ),
                            FormatNumber(Dr.Item("Total"), 2, , , ), Trim(Dr.Item("Concepto")), Trim(Dr.Item("Poliza")), Trim(Dr.Item("CPoliza")), Format(Dr.Item("Fum"), "dd/MM/yyyy HH:mm:ss"), Trim(Dr.Item("id_Usuario")), Trim(Dr.Item("RFC")),
                            Trim(Dr.Item("c_ClaveCancelacion")), Trim(Dr.Item("UUID_RelCANC")))
                ' Each of the four known statuses gets its own row and ColEstatus colours; any
                ' other status keeps the grid's default style.
                If Trim(Dr.Item("Estatus")).ToString.ToUpper = "ACTUALIZAD" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.White
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkBlue
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColEstatus").Style.BackColor = Color.LightGreen
                ElseIf Trim(Dr.Item("Estatus")).ToString.ToUpper = "CAPTURA" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGray
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkRed
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColEstatus").Style.BackColor = Color.Gray
                ElseIf Trim(Dr.Item("Estatus")).ToString.ToUpper = "CANCELADO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.DarkRed
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColEstatus").Style.BackColor = Color.White
                ElseIf Trim(Dr.Item("Estatus")).ToString.ToUpper = "ELIMINADO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Black
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColEstatus").Style.BackColor = Color.Red
                End If
                ' The concept cell stays white on black whatever the row's status colour.
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColConcepto").Style.BackColor = Color.White
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColConcepto").Style.ForeColor = Color.Black
                'ACUMULAR EN EL TOTAL
                Total += Dr.Item("Total")
                Rg = Rg + 1
                ' The record count is not known in advance, so Maximum is raised one step ahead of
                ' Value each time. For the third row Value starts at 2, Rg becomes 3, Maximum
                ' becomes 3 and Value becomes 3.
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
            Loop
        End If
        Me.Cursor = Cursors.Default
        ' The totals row is added even when nothing matched, showing 0.00. It has no ColMovimiento
        ' value, so SinRenglonValido rejects it as a selection.
        Grid.Rows.Add()
        Grid.Rows(Grid.Rows.Count - 1).Cells("ColTotal").Value = FormatNumber(Total, 2, , , )
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow
        Barra.Value = Barra.Maximum
        Me.Text = My.Application.Info.ProductName & " (" & Rg & ") Documentos Encontrados "
        Dr.Close()
        Dr = Nothing
        Exit Sub
Err_Renamed:
        Me.Cursor = Cursors.Default
        If Dr IsNot Nothing Then Dr.Close()
        Dr = Nothing
        MsgBox(Err.Description, vbOKOnly, "Error ( RellenaGrid )")
    End Sub
    ''' <summary>
    ''' The exported grid includes the yellow totals row.
    ''' </summary>
    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Reset()
        Me.Close()
    End Sub

    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        ' Mode 1 marks a new document. Actions are disabled and options and controls enabled
        ' before Reset and ResetTABS clear the fields for entry.
        AccionMovimientoCob = 1
        DesActivaAcciones()
        ActivaOpciones()
        ActivaControles()
        Reset()
        ResetTABS()
        DpFecha.Focus()
        Me.Text = My.Application.Info.ProductName & " ( Nuevo DOCUMENTO )"
    End Sub

    ''' <summary>True when the list is empty, has no current cell, or the current row (the yellow
    ''' total row, say) has nothing in Columna.</summary>
    Private Function SinRenglonValido(Columna As String) As Boolean
        Return Grid.Rows.Count < 1 OrElse Grid.CurrentCell Is Nothing OrElse Grid.Rows(Grid.CurrentCell.RowIndex).Cells(Columna).Value Is Nothing
    End Function

    ''' <summary>
    ''' Re-reads the deposit's status from the database instead of trusting the grid. Only CAPTURA
    ''' deposits open in normal edit mode 2. Other statuses need the CORRIGE_INFO_CFDI permission
    ''' and continue in mode 10; without it the handler stops.
    ''' </summary>
    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        If SinRenglonValido("ColMovimiento") Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        AccionMovimientoCob = 2
        Reset()
        MovimientoCob = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColMovimiento").Value.ToString
        EstatusMovimientoCob = VOficina.DameEstatusDeposito(MovimientoCob)
        '_______________________ Validacion si purede EDITAR segun el ESTATUS_______________________
        If Not UCase(Trim(EstatusMovimientoCob)) = "CAPTURA" Then
            ' The warning is shown even to users who then go on in correction mode 10.
            MsgBox("El Deposito Seleccionado : " & Trim(MovimientoCob) & " No Presenta un Estatus CAPTURA, no es Posible Modificarlo", MsgBoxStyle.Critical, "Estatus Incorrecto de DEPOSITO")
            If ChecaPermisoDeUsuario(Glb_Usuario, "CORRIGE_INFO_CFDI") Then
                AccionMovimientoCob = 10
            Else
                MsgBox("No Tienes Permiso de Realizar Esta Operacion ( CORRIGE_INFO_CFDI ) ", MsgBoxStyle.Critical, "Permiso Denegado")
                Exit Sub
            End If
        End If
        ' Fields are enabled only after TraerDatosMovimientoCobranza finds the document. The
        ' client stays locked in both edit modes.
        If TraerDatosMovimientoCobranza(MovimientoCob) Then
            DesActivaAcciones()
            ActivaOpciones()
            ActivaControles()
            TxtCliente.Enabled = False
            BtnBuscarCliente.Enabled = False
            ResetTABS()
            Me.Text = " Modificar Deposito ( " & Trim(MovimientoCob) & " ) "
        Else
            MsgBox("El Documento Seleccionado No Se Localizo, Refresca Datos e Intenta de Nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
        End If
    End Sub

    ''' <summary>
    ''' Mode 3 loads the same data as editing but disables every input control, so the deposit is
    ''' read-only.
    ''' </summary>
    Private Sub cmdConsultar_Click(sender As Object, e As EventArgs) Handles cmdConsultar.Click
        If SinRenglonValido("ColMovimiento") Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        AccionMovimientoCob = 3
        MovimientoCob = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColMovimiento").Value.ToString
        If TraerDatosMovimientoCobranza(MovimientoCob) Then
            DesActivaControles()
            ActivaOpciones()
            DesActivaAcciones()
            ResetTABS()
            Me.Text = " Consultando Deposito ( " & Trim(MovimientoCob) & " ) "
        Else
            MsgBox("El DOCUMENTO Seleccionado no se localizo, refresca los datos e intenta de nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
        End If
    End Sub

    ''' <summary>
    ''' Mode 4 is set before any check, so it stays set even when the handler exits early. If there
    ''' is no current row, the access to its index raises an error that the handler reports.
    ''' </summary>
    Private Sub cmdEliminar_Click(sender As Object, e As EventArgs) Handles cmdEliminar.Click
        AccionMovimientoCob = 4
        On Error GoTo Err_Renamed
        Dim Ln As Integer
        Ln = Grid.CurrentRow.Index
        If Ln < 0 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        MovimientoCob = Grid.Rows(Ln).Cells("ColMovimiento").Value
        ' DameEstatusCLI_EdoCta returns an array where element 0 = "0" means not found. Element 1
        ' is the status, 4 the authorization and 5 the action; they are copied into the shared
        ' fields.
        Dim Datos() As String = DameEstatusCLI_EdoCta(MovimientoCob)

        If Datos(0) = "0" Then
            MsgBox("No se ha podido localizado informacion para el movimiento : " & MovimientoCob, MsgBoxStyle.Exclamation, "Error al verificar datos del Movimiento")
            Exit Sub
        Else
            EstatusMovimientoCob = Datos(1)
            Dim sFecha As String = Datos(2)
            sAutorizado = Datos(4)
            sAccion = Datos(5)
        End If
        ' A CAPTURA deposit is cancelled directly after a confirmation and a reason of 1 to 200
        ' characters after trimming. An empty or dismissed InputBox aborts the operation.
        If EstatusMovimientoCob = "CAPTURA" Then
            If MsgBox("Deseas Eliminar  el Movimiento de Cobranza : " & Trim(MovimientoCob) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then Exit Sub
            Dim Razon As String = InputBox("Razon de Cancelacion:", "Cancelar Movimiento : " & MovimientoCob.Trim, "")
            If Razon.Trim.Length = 0 Then
                MsgBox("La operacion solicitada ha sido cancelada ", MsgBoxStyle.Information, "Cancelacion de Movimiento")
                Exit Sub
            ElseIf Razon.Trim.Length > 200 Then
                MsgBox("La Razon de cancelacion  es demasiado extensa, intente nuevamente ", MsgBoxStyle.Information, "Cancelacion de Movimiento")
                Exit Sub
            End If
            ' When the cancellation procedure reports False the handler stops without refreshing.
            ' On success the grid is reloaded so the new status shows.
            Dim Resultado As Boolean = CLI_SP_CancelaRegistroCobranza(MovimientoCob.Trim, Razon.Trim)
            If Resultado = False Then
                Exit Sub
            End If
            MsgBox("El movimiento " & MovimientoCob.Trim & " se cancelo satisfactoriamente ", MsgBoxStyle.Exclamation, "Atencion")
            RellenaGrid()
        ElseIf EstatusMovimientoCob = "ACTUALIZAD" Then
            If ExisteCliSolicitudAutorizacion(MovimientoCob, "CLI_EdoCta", "CANCELAR") Then
                If MsgBox("Ya existe una Solicitud de Cancelacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ",
                          MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Solicitud de Autorizacion ") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' The request form is filled from the selected grid row, so ColTotal arrives as the
            ' formatted two-decimal text. The form is then shown modally.
            FrmCliSolicitaCancelacion.txtTipoAutorizacion.Text = "CANCELAR"
            FrmCliSolicitaCancelacion.txtDocumento.Text = Grid.Rows(Ln).Cells("ColTipo").Value
            FrmCliSolicitaCancelacion.txtId_Cliente.Text = Grid.Rows(Ln).Cells("ColId_Cliente").Value
            FrmCliSolicitaCancelacion.TxtCliente.Text = Grid.Rows(Ln).Cells("ColNombreCliente").Value
            FrmCliSolicitaCancelacion.txt_Id_Sucursal.Text = Grid.Rows(Ln).Cells("ColId_Sucursal").Value
            FrmCliSolicitaCancelacion.txtTotal.Text = Grid.Rows(Ln).Cells("ColTotal").Value
            FrmCliSolicitaCancelacion.txtTabla.Text = "CLI_EdoCta"
            FrmCliSolicitaCancelacion.txtMovimiento.Text = MovimientoCob
            FrmCliSolicitaCancelacion.txtConcepto.Text = Grid.Rows(Ln).Cells("ColConcepto").Value
            FrmCliSolicitaCancelacion.txtFechaSolicitud.Text = Format(Now, "dd/MM/yyyy HH:mm:ss")
            FrmCliSolicitaCancelacion.BackColor = Color.Maroon
            FrmCliSolicitaCancelacion.Opacity = 0.9
            FrmCliSolicitaCancelacion.ShowDialog()
        End If

        ' Deposits in any other status, such as CANCELADO or ELIMINADO, reach this point with no
        ' action and no message.
        Exit Sub
Err_Renamed:
        MsgBox(Err.Description, vbOKOnly, "Error ( Cancelar Registro Cobranza )")
    End Sub

End Class
