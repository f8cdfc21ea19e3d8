' Loads credit and charge documents into the grid and runs the toolbar actions on the selected
' row. RellenaGrid runs the query from EstableceSql on the shared connection and adds one colored
' row per record. The action handlers read the document key from the current row and set
' AccionPedidoVenta to 1 (new), 2 (modify), 3 (consult) or 4 (cancel) before enabling or disabling
' controls. Modify and cancel read the status again through DameEstatusCLI_EdoCta, using index 1
' as the status, 2 as the process document and 3 to 5 as the authorization and action values.
Partial Public Class frmNotaCredito
    Inherits System.Windows.Forms.Form

    Public Sub RellenaGrid()
        '============================================
        'Rellena el Grid con los Datos del usuario
        '============================================
        On Error GoTo ErrFound
        Dim SQL As String = "", I As Integer = 0
        Dim Dr As SqlClient.SqlDataReader
        Dim Cmd As SqlClient.SqlCommand

        Dim Accion As String = ""
        Dim Autorizado As String = ""

        Dim CFDI_Uuid As String = ""
        Dim Cfdi_Canc_Acuse As String = ""

        ' The query has no parameters and runs on the global connection, which must already be
        ' open.
        SQL = EstableceSql()
        Cmd = New SqlClient.SqlCommand(SQL, Conexiones.Glb_cnnServer)
        Dr = Cmd.ExecuteReader

        I = 0
        Cursor = Cursors.WaitCursor
        ' Clearing first means each refresh replaces the rows instead of appending to them.
        Grid.Rows.Clear()
        Barra.Value = 0

        If Dr.HasRows = True Then
            Do While Dr.Read
                ' Value is always re-set to the count from the previous row, so it matches what
                ' the two lines at the end of the loop left behind.
                Barra.Value = I

                Autorizado = Trim(Dr.Item("Autorizado"))
                Accion = Trim(Dr.Item("Accion"))

                CFDI_Uuid = Trim(Dr.Item("cfdi_uuid"))
                Cfdi_Canc_Acuse = Trim(Dr.Item("cfdi_canc_acuse"))

                ' The values are passed by position, so their order must match the grid's column
                ' order; the dates are formatted as text and the amounts are rounded to two
                ' decimals by FormatNumber.
                Grid.Rows.Add(Trim(Accion), Autorizado, Trim(Dr.Item("id_sucursal")), Trim(Dr.Item("cve_documento")), Trim(Dr.Item("Factura")), Trim(Dr.Item("Tipo")), Trim(CFDI_Uuid), Trim(Dr.Item("Estatus")), Trim(Cfdi_Canc_Acuse), Format(Dr.Item("Fecha"), "dd/MM/yyyy"), Trim(Dr.Item("Serie")), Trim(Dr.Item("Folio")), Trim(Dr.Item("Poliza")), Trim(Dr.Item("PolizaCancelacion")), Trim(Dr.Item("Id_Cliente")), Trim(Dr.Item("NombreCliente")), Trim(Dr.Item("Concepto")), FormatNumber(Dr.Item("importe"), 2), FormatNumber(Dr.Item("iva"), 2), FormatNumber(Dr.Item("total"), 2), FormatNumber(Dr.Item("saldodocto"), 2), Trim(Dr.Item("Moneda")), Trim(Dr.Item("Tcambio")), Format(Dr.Item("Fum"), "dd/MM/yyyy HH:mm:ss"), Trim(Dr.Item("id_Usuario")), Trim(Dr.Item("RFC")), Trim(Dr.Item("c_ClaveCancelacion")), Trim(Dr.Item("UUID_RelCANC")))

                ' The row color comes from the trimmed, upper-cased status: CAPTURA is gray,
                ' ACTUALIZAD and NORMAL are light yellow, and CANCELADO and ELIMINADO are black
                ' with white text. Any other status keeps the grid's default style.
                If Trim(Dr.Item("Estatus")).ToString.ToUpper = "CAPTURA" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGray
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                ElseIf Trim(Dr.Item("Estatus")).ToString.ToUpper = "ACTUALIZAD" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                ElseIf Trim(Dr.Item("Estatus")).ToString.ToUpper = "NORMAL" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                ElseIf Trim(Dr.Item("Estatus")).ToString.ToUpper = "CANCELADO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Black
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                ElseIf UCase(Trim(Dr.Item("Estatus"))) = "ELIMINADO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Black
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                End If

                ' This comparison is trimmed but case-sensitive, so only an exact "NOTA CREDITO"
                ' gets the yellow and dark blue type, series and folio cells; every other type is
                ' shown in sea green.
                If Trim(Dr.Item("Tipo")) = "NOTA CREDITO" Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColSerie").Style.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColFolio").Style.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = Color.DarkBlue
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColSerie").Style.ForeColor = Color.DarkBlue
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColFolio").Style.ForeColor = Color.DarkBlue
                Else
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = Color.LightSeaGreen
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColSerie").Style.BackColor = Color.LightSeaGreen
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColFolio").Style.BackColor = Color.LightSeaGreen
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = Color.Black
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColSerie").Style.ForeColor = Color.Black
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColFolio").Style.ForeColor = Color.Black
                End If

                I = I + 1
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1

            Loop
        End If

        Cursor = Cursors.Default
        ' The caption shows how many rows were loaded; it shows 0 when the query returns nothing.
        Me.Text = My.Application.Info.ProductName & " (" & I & ") " & "Documentos Encontrados "
        ' The reader must be closed before another command runs on the same connection, because a
        ' connection allows only one open reader unless multiple active result sets are turned on.
        Dr.Close()
        Dr = Nothing
        Exit Sub

ErrFound:
        Cursor = Cursors.Default
        ' Dr is still Nothing if ExecuteReader itself failed, so it is checked before closing.
        If Dr IsNot Nothing Then Dr.Close()
        Dr = Nothing
        MsgBox(Err.Description, , "Error ( RellenaGrid )")
    End Sub


    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = vbYes Then
            Cursor = Cursors.WaitCursor
            ' The grid object itself is passed, so only the rows and formatting currently on
            ' screen are exported.
            Exporta_a_Excel(Grid)
            Cursor = Cursors.Default
        End If
    End Sub
    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub
    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        ' Mode 1 marks a new document; the controls are enabled first and the fields and tabs are
        ' then cleared for blank entry.
        AccionPedidoVenta = 1
        DesActivaAcciones()
        ActivaOpciones()
        ActivaControles()
        Reset()
        ResetTABS()
        DpFecha.Focus()
        Me.Text = My.Application.Info.ProductName & " ( Nuevo DOCUMENTO )"
    End Sub
    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        '================================================
        'Me debo Posicionar en Alguna Celda Valida
        '================================================
        If Grid.Rows.Count < 1 Then
            ' Only an empty grid is rejected; the code then assumes that CurrentCell is set.
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        AccionPedidoVenta = 2
        ' The fields are cleared before the status checks, so a modification that is refused still
        ' leaves the form empty.
        Reset()

        Cve_DoctoNCR = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString)

        ' The status is read from the database, not from the grid, so a change made since the last
        ' refresh is still caught.
        Dim arrayEstatusCreditoBasicoCte As String() = DameEstatusCLI_EdoCta(Cve_DoctoNCR)
        EstatusPedidoVenta = arrayEstatusCreditoBasicoCte(1)
        Dim AutorizadoCte As String = arrayEstatusCreditoBasicoCte(3).ToString.Trim

        ' Only documents still in CAPTURA can be edited, and only when index 3 is not "1", meaning
        ' the client has not authorized them.
        If UCase(Trim(EstatusPedidoVenta)) <> "CAPTURA" Then
            MsgBox("El Documento Seleccionado : " & Trim(Cve_DoctoNCR) & " No Presenta un Estatus de Captura, no es Posible Modificarlo", MsgBoxStyle.Critical, "Estatus Incorrecto")
            Exit Sub
        End If

        If AutorizadoCte.ToString.Trim = "1" Then
            MsgBox("El Documento Seleccionado : " & Trim(Cve_DoctoNCR) & " ya fue autorizado por el Cliente, no es Posible Modificarlo", MsgBoxStyle.Critical, "Estatus Incorrecto")
            Exit Sub
        End If

        ' When TraerDatosDocto returns False the document was not found, and the form stays in
        ' mode 2 with empty fields.
        If TraerDatosDocto(Cve_DoctoNCR) = True Then
            DesActivaAcciones()
            ActivaOpciones()
            ActivaControles()
            ResetTABS()
            Me.Text = My.Application.Info.ProductName & " ( Modificar Documento )"
        Else
            MsgBox("El Documento Seleccionado No Se Localizo, Refresca Datos e Intenta de Nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
        End If
    End Sub
    Private Sub cmdConsultar_Click(sender As Object, e As EventArgs) Handles cmdConsultar.Click
        '================================================
        'Me debo Posicionar en Alguna Celda Valida
        '================================================
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        AccionPedidoVenta = 3
        Cve_DoctoNCR = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString)

        '===========================================================
        'Localiza la Informacion para Posicionar el Sistema
        '===========================================================
        If TraerDatosDocto(Cve_DoctoNCR) = True Then
            ' Consult mode loads the same data as modify but disables the controls, so the form is
            ' read-only.
            DesActivaControles()
            ActivaOpciones()
            DesActivaAcciones()
            ResetTABS()
            Me.Text = My.Application.Info.ProductName & " ( Consultando DOCUMENTO )"
        Else
            MsgBox("El DOCUMENTO Seleccionado no se localizo, refresca los datos e intenta de nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
        End If
    End Sub
    Private Sub cmdEliminar_Click(sender As Object, e As EventArgs) Handles cmdEliminar.Click
        ' The mode is set to 4 before any check, so it stays 4 even when the user backs out.
        AccionPedidoVenta = 4
        On Error GoTo ErrFound
        ' If there is no current row, the error handler reports it instead of the Fila check
        ' below.
        Dim Fila As Integer = Grid.CurrentRow.Index

        If Fila < 0 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        Dim Fm As String = Grid.Rows(Fila).Cells("ColCve_Documento").Value
        Dim Estatus As String
        Dim Cve_ProcesoDocumento As String

        Dim arrayEstatusCreditoBasicoCte As String() = DameEstatusCLI_EdoCta(Fm)
        Estatus = arrayEstatusCreditoBasicoCte(1)
        Cve_ProcesoDocumento = arrayEstatusCreditoBasicoCte(2)
        sAutorizado = arrayEstatusCreditoBasicoCte(4)
        sAccion = arrayEstatusCreditoBasicoCte(5)

        ' This check runs before the status branch, so even CAPTURA documents ask whether to
        ' continue when a cancellation request is already pending.
        If ExisteCliSolicitudAutorizacion(Fm, "CLI_EdoCta", "CANCELAR") Then
            If MsgBox("Ya existe una Solicitud de Cancelacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", vbQuestion + vbYesNo, "Solicitud de Autorizacion ") = vbNo Then
                Exit Sub
            End If
        End If

        ' CAPTURA documents are cancelled right away; every other status goes through the
        ' authorization request below.
        If UCase(Trim(Estatus)) = "CAPTURA" Then
            If MsgBox("Deseas Cancelar  el Documento : " & Trim(Fm) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = vbNo Then
                Exit Sub
            End If

            ' If the user presses Cancel, InputBox returns an empty string, which the next check
            ' treats as abandoning the operation.
            Dim Razon As String = InputBox("Razon de Cancelacion:", "Cancelar Movimiento : " & Fm.Trim)

            If Razon.Trim.Length = 0 Then
                MsgBox("La operacion solicitada ha sido cancelada ", MsgBoxStyle.Information, "Cancelacion de Movimiento")
                Exit Sub
            End If

            ' After trimming, the reason must be between 1 and 200 characters long.
            If Razon.Trim.Length > 200 Then
                MsgBox("La Razon de cancelacion  es demasiado extensa, intente nuevamente ", MsgBoxStyle.Information, "Cancelacion de Movimiento")
                Exit Sub
            End If

            ' The grid is refreshed only after the cancel call succeeds, so the row then shows its
            ' new status and color.
            If CLI_SP_CancelaNotaCreditoCargo(Fm.Trim, Razon.Trim) = False Then Exit Sub
            MsgBox("El movimiento " & Fm.Trim & " se cancelo satisfactoriamente ", MsgBoxStyle.Exclamation, "Atencion")
            RellenaGrid()
        Else

            ' The request form is filled from the grid row and from the status array. txtDocumento
            ' gets the process document (index 2), while txtMovimiento gets the grid's document
            ' key.
            FrmCliSolicitaCancelacion.txtTipoAutorizacion.Text = "CANCELAR"
            FrmCliSolicitaCancelacion.txtDocumento.Text = Cve_ProcesoDocumento
            FrmCliSolicitaCancelacion.txtId_Cliente.Text = Grid.Rows(Fila).Cells("ColCliente").Value
            FrmCliSolicitaCancelacion.TxtCliente.Text = Grid.Rows(Fila).Cells("ColNombreCliente").Value
            FrmCliSolicitaCancelacion.txt_Id_Sucursal.Text = Grid.Rows(Fila).Cells("ColSucursal").Value
            FrmCliSolicitaCancelacion.txtTotal.Text = Grid.Rows(Fila).Cells("ColTotal").Value
            FrmCliSolicitaCancelacion.txtTabla.Text = "CLI_EdoCta"
            FrmCliSolicitaCancelacion.txtDeptoAutoriza.Text = "CONTROL"
            FrmCliSolicitaCancelacion.txtMovimiento.Text = Fm
            FrmCliSolicitaCancelacion.txtConcepto.Text = Grid.Rows(Fila).Cells("ColConcepto").Value
            FrmCliSolicitaCancelacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
            FrmCliSolicitaCancelacion.BackColor = Color.Maroon
            ' The dialog is shown modally and the grid is not refreshed afterwards, because the
            ' document's status does not change until the request is authorized.
            FrmCliSolicitaCancelacion.Opacity = 1 * 0.9
            FrmCliSolicitaCancelacion.ShowDialog()
        End If

        Exit Sub
ErrFound:
        MsgBox(Err.Description, , "Error ( Cancelar Cotizacion )")
    End Sub

End Class
