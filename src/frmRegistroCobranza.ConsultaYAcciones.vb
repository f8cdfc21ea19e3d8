' Builds a filtered query over CLI_EdoCta documents of series TESO, loads the results into Grid
' and handles the form's New, Modify, Consult, Delete, Export and Exit buttons. EstableceSql turns
' the consultation controls into one SQL text, and RellenaGrid runs it on Glb_cnnServer, colours
' each row by status and appends a yellow total row. The action buttons take ColMovimiento from
' the current grid row into the shared MovimientoCob and set the shared AccionMovimientoCob code:
' 1 new, 2 modify, 3 consult, 4 delete, 10 correction. They then load the document or switch the
' form's controls. A CAPTURA document is cancelled directly and the grid is refreshed, while an
' ACTUALIZAD one goes to an authorization request dialog.
Imports System.Data.SqlClient
Partial Public Class frmRegistroCobranza
    Inherits System.Windows.Forms.Form

    Private Function EstableceSql() As String
        Dim Sql As String = " Select Coalesce(S.TempAccion,'') as Accion,Coalesce(S.TempAutorizado,'') as Autorizado,B.id_cuenta, "
        Sql = Sql & " b.Cuenta,     "
        Sql = Sql & " b.Nombre,     "
        Sql = Sql & " s.Cve_Documento as movimiento, "
        Sql = Sql & " s.id_sucursal,"
        Sql = Sql & " s.sEstatus ESTATUS,    "
        Sql = Sql & " s.fecha,s.fechapoliza,    "
        Sql = Sql & " c.id_cliente, "
        Sql = Sql & " c.nombre as Nombrecliente,C.RFC,"
        Sql = Sql & " s.tipodoc as tipo,"
        Sql = Sql & " coalesce(s.CFDI_UUID,'') as UUID,coalesce(cfdi_canc_acuse,'') as cfdi_canc_acuse, "
        Sql = Sql & " s.moneda,"
        Sql = Sql & " s.total,"
        Sql = Sql & " s.tcambio,    "
        Sql = Sql & " s.concepto,   "
        Sql = Sql & " s.fum,        "
        Sql = Sql & " s.id_usuario ,Coalesce(S.Poliza,'') as Poliza,Coalesce(S.PolizaCancelacion,'') as CPoliza, "
        Sql = Sql & " coalesce(S.c_ClaveCancelacion,'') as c_ClaveCancelacion,"
        Sql = Sql & " coalesce(S.RazonCancelacion ,'') as RazonCancelacion,"
        ' UUID_RelCANC is the uuid of an active (estatus=1) CLI_CFDI_Relacionados row of relation
        ' type '04' that points back to this document, or '' when none exists. The scalar subquery
        ' has to yield at most one row for the query to run.
        Sql = Sql & " Coalesce((select uuid  from CLI_CFDI_Relacionados where c_TipoRelacion ='04' and Cve_Documento_Rel = S.Cve_Documento  and estatus=1),'') as UUID_RelCANC "
        Sql = Sql & " From CLI_EdoCta S    "
        Sql = Sql & " INNER JOIN Clientes C on C.Id_Cliente=S.Id_Cliente "
        ' The bank account join matches both the id and Id_Empresa, so only accounts of the
        ' document's own company qualify. Because both joins are inner, documents without a
        ' matching client or account are left out.
        Sql = Sql & " INNER JOIN Ctabancos B on S.id_cuentabancos=B.id_cuenta and B.Id_Empresa =S.Id_Empresa "


        ' Text values are embedded as literals with each apostrophe doubled, so a value such as
        ' O'Neil stays inside its quotes instead of ending the literal.
        Sql = Sql & " Where s.id_empresa='" & Replace(Glb_Id_Empresa.ToString.Trim, "'", "''") & "'"

        Sql = Sql & " And s.SERIE ='TESO'"
        ' Whether to filter is decided from the displayed text, but the value compared with
        ' c_Moneda is the combo's SelectedValue.
        If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
            Sql = Sql & " And s.c_Moneda     = '" & Replace(Trim(cboMonedaConsulta.SelectedValue), "'", "''") & "'"
        End If

        If TxtClienteConsulta.Text.Trim.Length > 0 Then
            Sql = Sql & " And s.id_cliente     = '" & Replace(TxtClienteConsulta.Text.Trim, "'", "''") & "'"
        End If

        ' The account filter applies only with the check box on and a positive SelectedValue, and
        ' the id is appended unquoted as a number.
        If chkPorCuentaBancaria.Checked Then
            If CboCuentasConsultas.SelectedValue > 0 Then
                Sql = Sql & " And s.Id_CuentaBancos     = " & CboCuentasConsultas.SelectedValue
            End If
        End If

        ' The branch is compared by the combo's displayed text, not by a bound value.
        If CboSucursalesConsultas.Text.Trim.ToUpper <> "TODAS" And CboSucursalesConsultas.Text.Trim.Length > 0 Then
            Sql = Sql & " And s.id_sucursal = '" & Replace(CboSucursalesConsultas.Text.Trim, "'", "''") & "'"
        End If



        If UCase(Trim(CboEstatusConsulta.Text)) <> "TODOS" Then
            Sql = Sql & " And s.sestatus= '" & Replace(Trim(CboEstatusConsulta.Text), "'", "''") & "'"
        End If
        ' Starting at 00:00:00 of the first day and ending at 23:59:59 of the last includes both
        ' chosen days whole. The yyyy/MM/dd text is converted by the server.
        Sql = Sql & " And s.Fecha >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00'"
        Sql = Sql & " And s.Fecha <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59' "
        ' Keeps only documents with no UUID yet, whether it is null or blank.
        If chkFactPendTimbrar.Checked = True Then
            Sql = Sql & " and len(rtrim(Coalesce(S.CFDI_UUID,''))) =0 "
        End If

        Sql = Sql & " Order by S.Fecha,S.Id_Cuentabancos "

        EstableceSql = Sql
    End Function
    ''' <summary>
    ''' Rebuilds Grid from scratch: one row per document, then a final row holding only the summed
    ''' total, with the document count shown in the form title. Any error jumps to L0.
    ''' </summary>
    Public Sub RellenaGrid()
        On Error GoTo L0
        Dim MiSql As String
        Dim Total As Decimal = 0.0
        MiSql = ""
        MiSql = EstableceSql()
        Dim MiComm As New SqlCommand(MiSql, Glb_cnnServer)
        Dim MyData As SqlDataReader
        MyData = MiComm.ExecuteReader
        Dim Registros As Integer = 0


        Me.Cursor = Cursors.WaitCursor

        Grid.Rows.Clear()
        Dim sAcciones As String = ""
        Dim sAutorizados As String = ""
        Barra.Value = 0
        If MyData.HasRows Then
            Do While MyData.Read
                Barra.Value = Registros
                ' A document still in CAPTURA shows the pending action ACTUALIZAR and no
                ' authorizer. Every other status shows the row's TempAccion and TempAutorizado.
                If Trim(MyData.Item("Estatus")) = "CAPTURA" Then
                    sAcciones = "ACTUALIZAR"
                    sAutorizados = ""
                Else
                    sAutorizados = Trim(MyData.Item("Autorizado"))
                    sAcciones = Trim(MyData.Item("Accion"))
                End If

                ' Values are added by position, so this list of 26 values must follow the grid's
                ' column order; for example, the status lands eighth, in ColEstatus. Adding or
                ' moving a column means changing this list too.
                Grid.Rows.Add(sAcciones, sAutorizados, MyData.Item("id_cuenta"), Trim(MyData.Item("cuenta")), _
                              Trim(MyData.Item("nombre")), Trim(MyData.Item("movimiento")), Trim(MyData.Item("id_sucursal")), _
                              Trim(MyData.Item("Estatus")), Trim(MyData.Item("UUID")), Trim(MyData.Item("cfdi_canc_acuse")), Format(MyData.Item("Fecha"), "dd/MMM/yyyy"), Format(MyData.Item("FechaPoliza"), "dd/MMM/yyyy"), _
                              Trim(MyData.Item("Id_Cliente")), Trim(MyData.Item("NombreCliente")), Trim(MyData.Item("Tipo")), _
                              Trim(MyData.Item("Moneda")), FormatNumber(MyData.Item("tcambio"), 2), FormatNumber(MyData.Item("Total"), 2), Trim(MyData.Item("Concepto")), Trim(MyData.Item("Poliza")), Trim(MyData.Item("CPoliza")), Format(MyData.Item("Fum"), "dd/MM/yyyy HH:mm:ss"), Trim(MyData.Item("id_Usuario")),
                              Trim(MyData.Item("RFC")), Trim(MyData.Item("c_ClaveCancelacion")), Trim(MyData.Item("UUID_RelCANC")))


                ' ACTUALIZAD rows are blue on white with a green status cell, CAPTURA dark red on
                ' grey, CANCELADO white on dark red and ELIMINADO white on black. Any other status
                ' keeps the default style.
                If Trim(MyData.Item("Estatus")).ToString.ToUpper = "ACTUALIZAD" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = System.Drawing.Color.White
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = System.Drawing.Color.DarkBlue

                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColEstatus").Style.BackColor = System.Drawing.Color.LightGreen
                ElseIf Trim(MyData.Item("Estatus")).ToString.ToUpper = "CAPTURA" Then

                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = System.Drawing.Color.LightGray
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = System.Drawing.Color.DarkRed
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColEstatus").Style.BackColor = System.Drawing.Color.Gray

                ElseIf Trim(MyData.Item("Estatus")).ToString.ToUpper = "CANCELADO" Then

                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = System.Drawing.Color.DarkRed
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = System.Drawing.Color.White
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColEstatus").Style.BackColor = System.Drawing.Color.White
                ElseIf Trim(MyData.Item("Estatus")).ToString.ToUpper = "ELIMINADO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = System.Drawing.Color.Black
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = System.Drawing.Color.White
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColEstatus").Style.BackColor = System.Drawing.Color.Red
                End If


                ' The concept cell is set back to black on white after the row colours, so it
                ' reads the same on every status.
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColConcepto").Style.BackColor = System.Drawing.Color.White
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColConcepto").Style.ForeColor = System.Drawing.Color.Black

                ' Adds each row's Total as read, with no tcambio conversion. Rows of 100.00 and
                ' 50.00 give 150.00 in the total row.
                Total = Total + MyData.Item("Total")

                Registros = Registros + 1
                ' The record count is unknown while reading, so Maximum is raised to one above
                ' Value before Value is incremented, which keeps Value in range. After the third
                ' row both are 3.
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1

            Loop
        End If

        Me.Cursor = Cursors.Default
        ' The total row is added even when nothing was found, and then shows 0.00. Its
        ' ColMovimiento stays empty, which is how SinRenglonValido rejects it as a selection.
        Grid.Rows.Add()
        Grid.Rows(Grid.Rows.Count - 1).Cells("ColTotal").Value = FormatNumber(Total, 2)
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = System.Drawing.Color.Yellow
        Barra.Value = Barra.Maximum
        Me.Text = My.Application.Info.ProductName & " (" & Registros & ") Documentos Encontrados "
        MyData.Close()
        MyData = Nothing
        Exit Sub

' Restores the cursor and closes the reader if one was opened before the error, then shows the
' error text.
L0:
        Me.Cursor = Cursors.Default
        If MyData IsNot Nothing Then MyData.Close()
        MyData = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")


    End Sub
    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click

        ' The export runs only on Yes, and the wait cursor covers the whole Exporta_a_Excel call.
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1, "Exportar a Excel") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Me.Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub

Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
    Reset()
    Me.Close()

End Sub
''' <summary>
''' Sets action code 1, enables the entry controls and options, and only then clears the fields with
''' Reset and ResetTABS before focusing the date.
''' </summary>
Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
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
    ' The checks short-circuit from left to right, so the cell is read only when a current cell
    ' exists.
    Return Grid.Rows.Count < 1 OrElse Grid.CurrentCell Is Nothing OrElse Grid.Rows(Grid.CurrentCell.RowIndex).Cells(Columna).Value Is Nothing
End Function

Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
    If SinRenglonValido("ColMovimiento") Then
        MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
        Exit Sub
    End If
    ' Code 2 is set before the status check so that it can be replaced by 10 below.
    AccionMovimientoCob = 2
    Reset()
    MovimientoCob = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColMovimiento").Value.ToString

    ' The status is read again through VOficina rather than from the grid cell, so a change made
    ' since the last RellenaGrid is seen.
    EstatusMovimientoCob = VOficina.DameEstatusDeposito(MovimientoCob)

    ' Only CAPTURA documents are edited normally. For any other status the user is warned, then
    ' holders of CORRIGE_INFO_CFDI continue in correction mode 10 and everyone else stops here.
    If UCase(Trim(EstatusMovimientoCob)) <> "CAPTURA" Then
        MsgBox("El Deposito Seleccionado : " + Trim(MovimientoCob) + " No Presenta un Estatus CAPTURA, no es Posible Modificarlo", MsgBoxStyle.Critical, "Estatus Incorrecto de DEPOSITO")
        'PROCESO DE CORRECTION
        If ChecaPermisoDeUsuario(Glb_Usuario, "CORRIGE_INFO_CFDI") = True Then
            AccionMovimientoCob = 10 'NUEVA CORRECCION DE INFORMACION
        Else
            MsgBox("No Tienes Permiso de Realizar Esta Operacion ( CORRIGE_INFO_CFDI ) ", MsgBoxStyle.Critical, "Permiso Denegado")
            Exit Sub
        End If
    End If

    If TraerDatosMovimientoCobranza(MovimientoCob) = True Then
        DesActivaAcciones()
        ActivaOpciones()
        ActivaControles()
        ' While modifying, the client cannot be changed: its text box and search button are
        ' disabled after the controls are enabled.
        TxtCliente.Enabled = False
        BtnBuscarCliente.Enabled = False
        ResetTABS()
        Me.Text = " Modificar Deposito ( " + Trim(MovimientoCob) + " ) "
    Else
        MsgBox("El Documento Seleccionado No Se Localizo, Refresca Datos e Intenta de Nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
    End If
End Sub

Private Sub cmdConsultar_Click(sender As Object, e As EventArgs) Handles cmdConsultar.Click
    If SinRenglonValido("ColMovimiento") Then
        MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
        Exit Sub
    End If
    ' Consult mode 3 checks no status and skips Reset. It loads the document with its controls
    ' disabled.
    AccionMovimientoCob = 3

    MovimientoCob = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColMovimiento").Value.ToString

    If TraerDatosMovimientoCobranza(MovimientoCob) = True Then
        DesActivaControles()
        ActivaOpciones()
        DesActivaAcciones()
        ResetTABS()
        Me.Text = " Consultando Deposito ( " + Trim(MovimientoCob) + " ) "

    Else
        MsgBox("El DOCUMENTO Seleccionado no se localizo, refresca los datos e intenta de nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
    End If
End Sub

Private Sub cmdEliminar_Click(sender As Object, e As EventArgs) Handles cmdEliminar.Click
    ' Code 4 is set before any check, so it stays set even when the method leaves early.
    AccionMovimientoCob = 4
    On Error GoTo L0
    Dim i As Integer
    ' With no current row, CurrentRow is Nothing and this access raises an error, which L0
    ' reports.
    i = Grid.CurrentRow.Index
    If i < 0 Then
        MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
        Exit Sub
    End If
    MovimientoCob = Grid.Rows(i).Cells("ColMovimiento").Value

    ' A first element of "0" marks a movement that was not found. Element 1 is the status, and
    ' elements 4 and 5 go to the shared sAutorizado and sAccion.
    Dim MiEstatus() As String = DameEstatusCLI_EdoCta(MovimientoCob)

    If MiEstatus(0) = "0" Then
        MsgBox("No se ha podido localizado informacion para el movimiento : " & MovimientoCob, MsgBoxStyle.Exclamation, "Error al verificar datos del Movimiento")
        Exit Sub
    End If
    EstatusMovimientoCob = MiEstatus(1)
    Dim vMovExternos As String = MiEstatus(2)
    sAutorizado = MiEstatus(4)
    sAccion = MiEstatus(5)

    If EstatusMovimientoCob = "CAPTURA" Then
        If MsgBox("Deseas Eliminar  el Movimiento de Cobranza : " & Trim(MovimientoCob) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then
            Exit Sub
        End If
        ' InputBox returns an empty text when closed with Cancel, so cancelling counts as giving
        ' no reason. A reason must be 1 to 200 characters after trimming.
        Dim RazonCancelacion As String = InputBox("Razon de Cancelacion:", "Cancelar Movimiento : " & MovimientoCob.Trim)
        If RazonCancelacion.Trim.Length = 0 Then
            MsgBox("La operacion solicitada ha sido cancelada ", MsgBoxStyle.Information, "Cancelacion de Movimiento")
            Exit Sub
        End If
        If RazonCancelacion.Trim.Length > 200 Then
            MsgBox("La Razon de cancelacion  es demasiado extensa, intente nuevamente ", MsgBoxStyle.Information, "Cancelacion de Movimiento")
            Exit Sub
        End If
        If CLI_SP_CancelaRegistroCobranza(MovimientoCob.Trim, RazonCancelacion.Trim) Then
            MsgBox("El movimiento " & MovimientoCob.Trim & " se cancelo satisfactoriamente ", MsgBoxStyle.Exclamation, "Atencion")
            ' The grid is reloaded only when the cancellation succeeds, so the row then shows its
            ' new status.
            RellenaGrid()
        End If
        Exit Sub
    ElseIf EstatusMovimientoCob = "ACTUALIZAD" Then
        'Validar si ya hay una solicitud de cancelacion previa
        If ExisteCliSolicitudAutorizacion(MovimientoCob, "CLI_EdoCta", "CANCELAR") = True Then
            If MsgBox("Ya existe una Solicitud de Cancelacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Solicitud de Autorizacion ") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
    Else
        ' Statuses other than CAPTURA and ACTUALIZAD end without any message.
        Exit Sub
    End If
    ' Reached only for ACTUALIZAD. The request dialog is filled from the current grid row and
    ' MovimientoCob, then shown modally over this form.
    FrmCliSolicitaCancelacion.txtTipoAutorizacion.Text = "CANCELAR"

    FrmCliSolicitaCancelacion.txtDocumento.Text = Grid.Rows(i).Cells("ColTipo").Value
    FrmCliSolicitaCancelacion.txtId_Cliente.Text = Grid.Rows(i).Cells("ColId_Cliente").Value
    FrmCliSolicitaCancelacion.TxtCliente.Text = Grid.Rows(i).Cells("ColNombreCliente").Value
    FrmCliSolicitaCancelacion.txt_Id_Sucursal.Text = Grid.Rows(i).Cells("ColId_Sucursal").Value
    FrmCliSolicitaCancelacion.txtTotal.Text = Grid.Rows(i).Cells("ColTotal").Value
    FrmCliSolicitaCancelacion.txtTabla.Text = "CLI_EdoCta"
    FrmCliSolicitaCancelacion.txtMovimiento.Text = MovimientoCob
    FrmCliSolicitaCancelacion.txtConcepto.Text = Grid.Rows(i).Cells("ColConcepto").Value
    ' The request time is the local clock at the moment the dialog is filled, including seconds.
    FrmCliSolicitaCancelacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
    FrmCliSolicitaCancelacion.BackColor = Color.Maroon
    FrmCliSolicitaCancelacion.Opacity = 0.9
    FrmCliSolicitaCancelacion.ShowDialog()
    Exit Sub
L0:
    ' Any runtime error in the method, including a missing current row, ends here with its
    ' description.
    MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Cancelar Registro Cobranza )")

End Sub

End Class
