' Drives a form for capturing, editing and viewing collection-projection records. A general grid
' lists headers filtered by branch, year and period. Modify and consult copy the selected movement
' into sMovimiento and load its header through TraerDatosProyCob. CmdAceptar then inserts a new
' header or saves the detail table built by arma_dtDetalleProyeccion. AccionProyeccion is the
' shared mode flag: 1 inserts, 2 saves detail, 3 only views. It must be set before ActivaControles
' or CmdAceptar run, because both branch on it.
Imports System.Data.SqlClient
Partial Public Class frmProyeccionCob
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Editing is refused unless the status, read again from the database rather than from the grid
    ''' text, is 0. A record finalized since the last refresh is therefore rejected.
    ''' </summary>
    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        If GridGral.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        ' Mode 2 is set before the controls are toggled so that ActivaControles takes its
        ' locked-header branch. If the status check below fails, the form has already been reset
        ' and this mode stays set.
        AccionProyeccion = 2
        Reset()
        ' TraerDatosProyCob binds this value to @Movimiento, so it must be assigned before that
        ' call.
        sMovimiento = GridGral.Rows(GridGral.CurrentCell.RowIndex).Cells("ColMovimiento").Value.ToString
        iEstatusProyCob = DameEstatusProyeccionCobranza(sMovimiento)
        If iEstatusProyCob <> 0 Then
            MsgBox("El Registro de Proyeccion Cobranza Seleccionado : " + Trim(sMovimiento) + " No Presenta un Estatus de Captura, no es Posible Modificarlo", MsgBoxStyle.Critical, "Estatus Incorrecto")
            Exit Sub
        End If

        If TraerDatosProyCob() = True Then
            DesActivaAcciones()
            ActivaOpciones()
            ActivaControles()
            ResetTABS()
            Me.Text = My.Application.Info.ProductName + " ( Modificar Registro de Proyeccion Cobranza )"
        Else
            MsgBox("El Registro de Proyeccion Cobranza Seleccionado No Se Localizo, Refresca Datos e Intenta de Nuevo", MsgBoxStyle.Critical, "Registro de Inventarios no Localizado")
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the query yields at least one row. It then copies the header into the
    ''' edit controls, sets iOpcEx1 = 1 and calls RellenaGrid. Any runtime error jumps to ErrTrae,
    ''' which closes the reader, returns False and shows the error text.
    ''' </summary>
    Function TraerDatosProyCob() As Boolean
        On Error GoTo ErrTrae
        Dim loComm As SqlCommand
        Dim lodr As SqlDataReader
        Dim lsSQL As String = ""
        ' Pads the period to two characters. Period 3 gives replicate('0',1) + '3' = "03", and
        ' period 11 gives '' + "11". This padded text is what CboMes.SelectedValue receives below.
        lsSQL = lsSQL + " select F.Movimiento,F.Id_Sucursal,F.Ejercicio,replicate ('0',(2 - len(F.Periodo))) + convert(nvarchar(2), F.Periodo) Periodo,   "
        lsSQL = lsSQL + " Coalesce(F.Estatus,0) as Estatus ,F.FechaCaptura, "
        lsSQL = lsSQL + " (select Sum(SaldoDocto) from Cli_ProyCobdet where movimiento= F.movimiento) as CostoTotalSistema,"
        lsSQL = lsSQL + " (select Sum(SaldoProyectado) from Cli_ProyCobdet where movimiento= F.movimiento) as CostoTotalFisico,"
        lsSQL = lsSQL + " F.Fum, F.Id_Usuario"
        lsSQL = lsSQL + " From Cli_ProyCob F"
        lsSQL = lsSQL + " Where "
        lsSQL = lsSQL + " F.Movimiento = @Movimiento"

        ' ExecuteReader needs the shared connection to be open; if it is not, the exception is
        ' routed to ErrTrae.
        loComm = New SqlClient.SqlCommand(lsSQL, Glb_cnnServer)
        loComm.Parameters.AddWithValue("@Movimiento", sMovimiento)
        lodr = loComm.ExecuteReader()
        ' Defaults to False, so an empty result returns False without showing any error message.
        TraerDatosProyCob = False
        If lodr.HasRows Then
            ' If several rows matched, the controls end up holding the values of the last row
            ' read.
            Do While lodr.Read
                DpFechaCaptura.Value = lodr.Item("FechaCaptura")
                CboSucursal.Text = Trim(lodr.Item("id_sucursal"))
                txtMovimiento.Text = Trim(lodr.Item("Movimiento"))
                CboEjercicio.Text = lodr.Item("Ejercicio")
                CboMes.SelectedValue = lodr.Item("Periodo")
                ' Estatus is coalesced to 0 in the query, so a null status shows as in process.
                ' Any value other than 0 or 1 leaves the label text unchanged.
                If lodr.Item("Estatus") = 0 Then
                    lblEtiqueta.Text = "Registro de Proyeccion Cobranza en Proceso"
                ElseIf lodr.Item("Estatus") = 1 Then
                    lblEtiqueta.Text = "Registro de Proyeccion Cobranza  en Finalizado"
                End If
            Loop
            TraerDatosProyCob = True
            iOpcEx1 = 1
            RellenaGrid()
        End If
        lodr.Close()
        lodr = Nothing
        Exit Function
ErrTrae:
        ' The reader may never have been opened if the error happened earlier, hence the Nothing
        ' check.
        If Not lodr Is Nothing AndAlso Not lodr.IsClosed Then lodr.Close()
        lodr = Nothing
        TraerDatosProyCob = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerDatosProyCob )")
    End Function

    Public Sub TotalesProyeccionDet()
        Dim liTotal As Integer
        liTotal = dtDetalleProyeccion.Rows.Count
    End Sub

    ''' <summary>
    ''' Rebuilds dtDetalleProyeccion from the checked rows of GridHistorial. It clears the table and
    ''' PorProyectar first, so repeated calls do not accumulate. Each checked row adds its SaldoDoc
    ''' to PorProyectar and adds a row of document key plus the DtpProyPago date; every row gets the
    ''' same date. Two checked rows with balances 1500.50 and 200 give PorProyectar = 1700.5 and two
    ''' table rows.
    ''' </summary>
    Public Sub arma_dtDetalleProyeccion()
        Dim intCONT As Integer = 0
        ' ReDim with an upper bound of -1 leaves a zero-length array.
        ReDim Glb_ContactosEmail(-1)
        dtDetalleProyeccion.Rows.Clear()
        PorProyectar = 0
        If GridHistorial.Rows.Count > 0 Then
            For Each row As DataGridViewRow In GridHistorial.Rows
                ' A checkbox cell that was never touched holds Nothing, which compares as False,
                ' so that row is skipped.
                If row.Cells("ColSelect").Value = True Then
                    PorProyectar += CDbl(row.Cells("SaldoDoc").Value)
                    intCONT = intCONT + 1
                    dtDetalleProyeccion.Rows.Add(row.Cells("CveDocumento").Value.ToString.Trim(), Pub_FechayHora_Str(DtpProyPago.Value, 1))
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Header validation runs only in modes 1 and 2. In mode 3 no Case matches, so the handler goes
    ''' straight to the reset at the end.
    ''' </summary>
    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click

        If AccionProyeccion = 1 Or AccionProyeccion = 2 Then
            If Glb_Id_Empresa.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una cotizacion sin haber especificado la Empresa, Favor de Verificar", MsgBoxStyle.Critical, "Empresa Incorrecta")
                Exit Sub
            End If
            If CboSucursal.Text.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una cotizacion sin haber especificado la sucursal, Favor de Verificar", MsgBoxStyle.Critical, "Sucursal Incorrecta")
                CboSucursal.Focus()
                Exit Sub
            End If
            If CboEjercicio.Text.Trim.Length <= 0 Then
                MsgBox("Debes especificar el Ejercicio del Inventario", MsgBoxStyle.Critical, "Ejercico de Registro de Proyeccion Cobranza")
                CboEjercicio.Focus()
                Exit Sub
            End If

            If CboMes.Text.Trim.Length <= 0 Then
                MsgBox("Debes especificar el Periodo del Inventario", MsgBoxStyle.Critical, "Periodo de Registro de Proyeccion Cobranza")
                CboMes.Focus()
                Exit Sub
            End If
        End If

        ' The header values are passed to the insert in a fixed slot order: company, branch, year,
        ' period. The period is taken from the combo's display text, not from its SelectedValue.
        Dim sResValida(5) As String
        sResValida(0) = Glb_Id_Empresa.Trim
        sResValida(1) = CboSucursal.Text.Trim
        sResValida(2) = CboEjercicio.Text
        sResValida(3) = CboMes.Text
        sResValida(4) = ""
        Dim sResultado(3) As String

        Select Case AccionProyeccion
            Case 1
                sResultado = CLI_SP_InsertaProyCob(sResValida)
                ' A result of 0 in slot 1 means success, and slot 0 then holds the new movement
                ' key.
                If Val(sResultado(1)) = 0 Then
                    txtMovimiento.Text = sResultado(0)
                    MsgBox("El Registro de Inventarios " + Trim(txtMovimiento.Text) + "   Ha Sido Dado De Alta Correctamente", MsgBoxStyle.Information, "Registro Proyeccion Cobranza")
                    Me.Cursor = Cursors.Default
                    sMovimiento = Trim(txtMovimiento.Text)
                    ' After an insert the form switches to mode 2 and stays open, with year and
                    ' period locked. Exit Sub skips the final reset, so the next Accept goes to
                    ' Case 2.
                    AccionProyeccion = 2
                    RellenaGrid()
                    CmdAceptar.Visible = False
                    CboEjercicio.Enabled = False
                    CboMes.Enabled = False
                    Exit Sub
                Else
                    MsgBox("El Registro de Proyeccion Cobranza no pudo registrarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Exclamation, "Registro Proyeccion Cobranza")
                    Exit Sub
                End If
            Case 2
                ' Saves whatever dtDetalleProyeccion holds from the last arma_dtDetalleProyeccion
                ' call; this handler does not rebuild the table.
                If SP_UpdateInventFisicosDet(dtDetalleProyeccion) = True Then
                    MsgBox("Se actualizo la información  Satisfactoriamente", MsgBoxStyle.Information, "Actualizacion Proyeccion Cartera")
                    Call TotalesProyeccionDet()
                Else
                    MsgBox("Error al intentar Actualizar la informacion, intente nuevamente", MsgBoxStyle.Exclamation, "Actualizacion Proyeccion Cartera")
                End If
        End Select

        ' Reached after Case 2 whether it succeeded or not, and in mode 3. It returns the form to
        ' browse state.
        AccionProyeccion = 0
        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        ResetTABS()

    End Sub

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGridGral()
    End Sub

    ''' <summary>
    ''' Only mode 1 opens the header fields and shows Accept. Every other mode locks them and
    ''' relabels the cancel button. gp1 is disabled in both branches, while DpFechaCaptura is
    ''' disabled only outside mode 1.
    ''' </summary>
    Private Sub ActivaControles()
        CmdAceptar.Enabled = True
        CmdCancela.Enabled = True
        FrameConsultas.Enabled = True
        If AccionProyeccion = 1 Then
            gp1.Enabled = False
            CboSucursal.Enabled = True
            CmdCancela.Text = "Cancelar"
            CmdAceptar.Visible = True
            CboEjercicio.Enabled = True
            CboMes.Enabled = True
        Else
            DpFechaCaptura.Enabled = False
            CboSucursal.Enabled = False
            gp1.Enabled = False
            CmdAceptar.Visible = False
            CboEjercicio.Enabled = False
            CboMes.Enabled = False
            CmdCancela.Text = "Regresar"
        End If
    End Sub
    ''' <summary>
    ''' Turns the consult filters into query arguments. A blank branch or "TODAS" becomes "0", and a
    ''' blank year or period becomes 0; period text "3" becomes 3. Non-numeric year or period text
    ''' makes CInt throw, which lands in ErrRellena.
    ''' </summary>
    Sub RellenaGridGral()

        On Error GoTo ErrRellena
        Dim sSucursal As String
        Dim iEjercicio As Integer
        Dim iPeriodo As Integer

        If CboSucursalConsulta.Text.Trim.ToUpper <> "TODAS" And CboSucursalConsulta.Text.Trim.Length > 0 Then
            sSucursal = CboSucursalConsulta.Text.Trim
        Else
            sSucursal = "0"
        End If

        If CboEjercicioConsulta.Text.Trim.Length > 0 Then
            iEjercicio = CInt(CboEjercicioConsulta.Text)
        Else
            iEjercicio = 0
        End If

        If CboMesConsulta.Text.Trim.Length > 0 Then
            iPeriodo = CInt(CboMesConsulta.Text)
        Else
            iPeriodo = 0
        End If

        Dim idrSerie As SqlDataReader = CLI_SP_ProyCobGrl(sSucursal, iEjercicio, iPeriodo)
        Dim liCont = 0
        Me.Cursor = Cursors.WaitCursor
        GridGral.Rows.Clear()
        Dim sEstatus As String = ""
        ' The bar's Maximum is raised to Value + 1 before each increment, so Value never exceeds
        ' Maximum. After three rows both Maximum and Value are 3.
        Barra.Value = 0
        If idrSerie.HasRows Then
            While idrSerie.Read
                Barra.Value = liCont
                ' Status 0 is shown as CAPTURA and any other value as PROYECTADO. This matches the
                ' rule in cmdModificar that only status 0 is editable.
                If idrSerie.Item("Estatus") = 0 Then
                    sEstatus = "CAPTURA"
                Else
                    sEstatus = "PROYECTADO"
                End If
                GridGral.Rows.Add(Trim(idrSerie.Item("movimiento")), Trim(idrSerie.Item("Id_Sucursal")), idrSerie.Item("Ejercicio"), idrSerie.Item("Periodo"), Trim(sEstatus), FormatNumber(idrSerie.Item("TotalSaldo"), 2), FormatNumber(idrSerie.Item("TotalProyectado"), 2), Format(idrSerie.Item("Fum"), "dd/MM/yyyy HH:mm:ss"), Trim(idrSerie.Item("id_Usuario")))
                If idrSerie.Item("Estatus") = 0 Then
                    ' Rows.Count - 1 addresses the row that was just added, so each status cell is
                    ' coloured according to its own status.
                    GridGral.Rows(GridGral.Rows.Count - 1).Cells("ColEstatus").Style.BackColor = Color.LightGray
                    GridGral.Rows(GridGral.Rows.Count - 1).Cells("ColEstatus").Style.ForeColor = Color.Black
                Else
                    GridGral.Rows(GridGral.Rows.Count - 1).Cells("ColEstatus").Style.BackColor = Color.LightSkyBlue
                    GridGral.Rows(GridGral.Rows.Count - 1).Cells("ColEstatus").Style.ForeColor = Color.White
                End If
                GridGral.Rows(GridGral.Rows.Count - 1).Cells("ColSaldoTotal").Style.BackColor = Color.MistyRose
                GridGral.Rows(GridGral.Rows.Count - 1).Cells("ColSaldoProyectado").Style.BackColor = Color.Honeydew
                GridGral.Rows(GridGral.Rows.Count - 1).Cells("ColSaldoTotal").Style.ForeColor = Color.Maroon
                GridGral.Rows(GridGral.Rows.Count - 1).Cells("ColSaldoProyectado").Style.ForeColor = Color.DarkGreen

                liCont = liCont + 1
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
            End While
        End If
        Me.Cursor = Cursors.Default
        ' The title shows how many records were loaded; liCont stays 0 when the query returns
        ' nothing.
        Me.Text = My.Application.Info.ProductName + " (" + CStr(liCont) + ")" + " Registros de Proyeccion Cobranza"
        idrSerie.Close()
        idrSerie = Nothing
        Exit Sub
ErrRellena:
        Me.Cursor = Cursors.Default
        If Not idrSerie Is Nothing AndAlso Not idrSerie.IsClosed Then idrSerie.Close()
        idrSerie = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")

    End Sub

    ''' <summary>
    ''' Follows the same load path as modify but sets mode 3 and skips the status check, so
    ''' finalized records can also be opened. ActivaControles then hides Accept.
    ''' </summary>
    Private Sub cmdConsultar_Click(sender As Object, e As EventArgs) Handles cmdConsultar.Click


        If GridGral.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        AccionProyeccion = 3
        Reset()
        sMovimiento = GridGral.Rows(GridGral.CurrentCell.RowIndex).Cells("ColMovimiento").Value.ToString

        ''Este fragmento de codigo es para la ejecucion de la consulta
        If TraerDatosProyCob() = True Then
            DesActivaAcciones()
            ActivaOpciones()
            ActivaControles()
            ResetTABS()
            Me.Text = My.Application.Info.ProductName + " ( Modificar Registro de Proyeccion Cobranza )"
        Else
            MsgBox("El Registro de Proyeccion Cobranza Seleccionado No Se Localizo, Refresca Datos e Intenta de Nuevo", MsgBoxStyle.Critical, "Registro de Inventarios no Localizado")
        End If

    End Sub

    ''' <summary>
    ''' The client id and name are copied into the text boxes, and the comments tab is selected,
    ''' before RellenaGridDoctos is called.
    ''' </summary>
    Private Sub GridDet_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridDet.CellDoubleClick
        If GridDet.Rows.Count < 1 Then
            Exit Sub
        End If

        TxtIdCliente.Text = GridDet.Rows(GridDet.CurrentCell.RowIndex).Cells("Id_Cliente").Value
        TxtNombreCliente.Text = GridDet.Rows(GridDet.CurrentCell.RowIndex).Cells("Nombre").Value
        iSelectTab = 1
        SStab.SelectTab(TabComentarios)
        RellenaGridDoctos()

    End Sub

    ''' <summary>
    ''' Commits a checkbox edit as soon as it is clicked. Otherwise the cell Value that
    ''' arma_dtDetalleProyeccion reads would not change until the user left the cell.
    ''' </summary>
    Private Sub GridHistorial_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridHistorial.CurrentCellDirtyStateChanged
        If Me.GridHistorial.IsCurrentCellDirty = True Then
            GridHistorial.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub
    Private Sub GridHistorial_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles GridHistorial.CellValueChanged

    End Sub


    Private Sub FrameAcciones_Enter(sender As Object, e As EventArgs) Handles FrameAcciones.Enter

    End Sub

    ''' <summary>
    ''' Asks for confirmation before calling CLI_SP_ActualizaProyCob. A result of "0" in slot 0
    ''' means success and triggers RellenaGrid; otherwise slot 1 holds the message that is shown.
    ''' </summary>
    Private Sub cmdActualizar_Click(sender As Object, e As EventArgs) Handles cmdActualizar.Click
        If GridGral.Rows.Count < 1 Then

            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        sMovimiento = GridGral.Rows(GridGral.CurrentCell.RowIndex).Cells("ColMovimiento").Value.ToString
        If MsgBox("¿Deseas Actualizar el movimiento " & sMovimiento & " de Proyeccion Cobranza?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Actualizar Proyeccion Cobranza") = vbNo Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Glb_cnnServer.Dispose()
        Dim resultado() As String
        resultado = CLI_SP_ActualizaProyCob(sMovimiento.Trim)
        If resultado(0) = "0" Then
            MsgBox("Se ha Actualizado el movimiento " & sMovimiento & " de Proyeccion Cobranza satisfactoriamente ", MsgBoxStyle.Information, "Actualizar Proyeccion Cobranza")
            RellenaGrid()
        Else
            MsgBox(resultado(1), MsgBoxStyle.Exclamation, "Error al Actualizar Movimiento")
        End If
    End Sub

    ''' <summary>
    ''' Re-enables exactly the two controls that GridHistorial_CellDoubleClick disabled when it
    ''' opened the panel.
    ''' </summary>
    Private Sub btnCierraPnlAplica_Click(sender As Object, e As EventArgs) Handles btnCierraPnlAplica.Click
        pnlAplicar.Visible = False
        GridDet.Enabled = True
        FrmDatos.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens the apply panel for the clicked document and disables GridDet and FrmDatos until the
    ''' panel is closed. txtRow keeps the document key, and the date picker starts at the row's
    ''' commitment date.
    ''' </summary>
    Private Sub GridHistorial_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridHistorial.CellDoubleClick
        pnlAplicar.Visible = True
        GridDet.Enabled = False
        FrmDatos.Enabled = False
        lblDoctoProy.Text = GridHistorial.Rows(GridHistorial.CurrentCell.RowIndex).Cells("Documento").Value
        txtSaldoAplicar.Text = FormatCurrency(GridHistorial.Rows(GridHistorial.CurrentCell.RowIndex).Cells("SaldoDoc").Value, 2)
        txtRow.Text = GridHistorial.Rows(GridHistorial.CurrentCell.RowIndex).Cells("CveDocumento").Value
        txtPnlComentarios.Text = ""
        dtpFechaProyDoc.Value = Pub_Muestra_Fecha(CDate(GridHistorial.Rows(GridHistorial.CurrentCell.RowIndex).Cells("FechaCompromiso").Value), 0)


    End Sub

    ''' <summary>
    ''' ProyectaPagoxDocto runs first; the panel is then closed and the grids re-enabled whatever
    ''' the outcome.
    ''' </summary>
    Private Sub btnAplicaProyDoc_Click(sender As Object, e As EventArgs) Handles btnAplicaProyDoc.Click
        ProyectaPagoxDocto()
        pnlAplicar.Visible = False
        GridDet.Enabled = True
        FrmDatos.Enabled = True
    End Sub

    ''' <summary>
    ''' Exports the record under the current cell of GridGral, using the current company, and shows
    ''' a wait cursor during the export.
    ''' </summary>
    Private Sub cmdExportar_Click(sender As Object, e As EventArgs) Handles cmdExportar.Click
        If GridGral.Rows.Count > 0 Then
            If MsgBox("Deseas exportar el registro seleccionado a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = vbYes Then
                Me.Cursor = Cursors.WaitCursor
                CLI_SP_Rpt_ProyCob(Glb_Id_Empresa, GridGral.Rows(GridGral.CurrentCell.RowIndex).Cells("ColMovimiento").Value.ToString)
                Me.Cursor = Cursors.Default
            End If
        Else
            MsgBox("Debe Seleccionar un registro para poder Exportar infromación", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel")
        End If

    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs)

    End Sub

    Private Sub TabGeneral_Click(sender As Object, e As EventArgs) Handles TabGeneral.Click

    End Sub

    Private Sub GridHistorial_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridHistorial.CellContentClick

    End Sub
End Class
