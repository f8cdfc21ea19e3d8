' Loads documents from a SQL query into the grid and handles the actions taken on the selected
' row: new, modify, consult, cancel and export to Excel. RellenaGrid reads the query built by
' EstableceSql, adds one grid row per record, colors each row by status and type, and shows the
' count in the title. The modify, consult and cancel handlers take the document key from the
' ColCve_Documento cell of the current row. They share the form-level Cve_DoctoANT and
' AccionPedidoVenta, which is 1 for new, 2 for modify, 3 for consult and 4 for cancel. Cancelling
' a CAPTURA document calls CLI_SP_CancelaAnticipo directly; any other status opens
' FrmCliSolicitaCancelacion, filled in to request authorization.
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports System.Math
Imports System.IO

Partial Public Class frmAnticipos
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Asks for confirmation first and shows the wait cursor while the whole Grid is passed to
    ''' Exporta_a_Excel.
    ''' </summary>
    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", vbQuestion + vbYesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Call Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Public Sub RellenaGrid()
        ' Any runtime error jumps to MalHecho, which restores the cursor, closes the reader if it
        ' is still open, and shows the error text.
        On Error GoTo MalHecho
        Dim sSql As String

        Dim sAutorizado As String
        Dim sAccion As String

        Dim sUuid_Cfdi As String
        Dim sUUid_CANC_Acuse As String


        sSql = ""
        sSql = EstableceSql()

        ' The reader is opened before Grid.Rows.Clear runs. If the query fails, control goes to
        ' MalHecho and the grid keeps the rows it already had.
        Dim comando As New SqlClient.SqlCommand(sSql, Glb_cnnServer())
        Dim rs As SqlDataReader = comando.ExecuteReader()
        Dim linea = 0
        Me.Cursor = Cursors.WaitCursor
        Grid.Rows.Clear()
        sAccion = ""
        sAutorizado = ""

        sUuid_Cfdi = ""
        sUUid_CANC_Acuse = ""


        ' The progress bar tracks the rows read. Maximum is raised to Value + 1 before each
        ' increment, so the bar stays full as it grows. After the first record, Value and Maximum
        ' are both 1; after the third, both are 3.
        Barra.Value = 0
        If rs.HasRows Then
            While rs.Read
                ' linea always equals the Maximum left by the previous record, so this assignment
                ' stays within the bar's range.
                Barra.Value = linea
                sAutorizado = Trim(rs!Autorizado)
                sAccion = Trim(rs!Accion)

                sUuid_Cfdi = Trim(rs!cfdi_uuid)
                sUUid_CANC_Acuse = Trim(rs!cfdi_canc_acuse)

                ' Values are added by position, so their order has to follow the grid's column
                ' order. Dates are shown as dd/MM/yyyy, the last-change stamp includes the time,
                ' and the four amounts use two decimals.
                Grid.Rows.Add(Trim(sAccion), sAutorizado, Trim(rs!id_sucursal),
                              Trim(rs!cve_documento), Trim(rs!Tipo),
                              Trim(sUuid_Cfdi), Trim(rs!Estatus),
                               UCase(Trim(rs!EstadoSAT)), Trim(rs!StatusCanc), Trim(sUUid_CANC_Acuse),
                              Format(rs!Fecha, "dd/MM/yyyy"),
                              Trim(rs!Serie), Trim(rs!Folio),
                              Trim(rs!Poliza), Trim(rs!PolizaCancelacion),
                              Trim(rs!Id_Cliente),
                              Trim(rs!NombreCliente), Trim(rs!Concepto),
                              FormatNumber(rs!importe, 2), FormatNumber(rs!iva, 2), FormatNumber(rs!total, 2),
                              FormatNumber(rs!saldodocto, 2),
                              Trim(rs!Moneda), Trim(rs!Tcambio),
                              Format(rs!Fum, "dd/MM/yyyy HH:mm:ss"),
                              Trim(rs!id_Usuario), Trim(rs!RFC), Trim(rs!version_cfdi),
                               Trim(rs!c_ClaveCancelacion), Trim(rs!MotivoCancelacion), Trim(rs!UUID_RelCANC))


                ' Colors the row just added, which is the last one. CAPTURA is gray, ACTUALIZAD
                ' and NORMAL are light yellow, and CANCELADO and ELIMINADO are black with white
                ' text. Statuses are upper-cased before comparing; any other status keeps the
                ' default style.
                If Trim(rs!Estatus).ToString.ToUpper = "CAPTURA" Then
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGray
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black

                ElseIf Trim(rs!Estatus).ToString.ToUpper = "ACTUALIZAD" Then
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black

                ElseIf Trim(rs!Estatus).ToString.ToUpper = "NORMAL" Then
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black

                ElseIf Trim(rs!Estatus).ToString.ToUpper = "CANCELADO" Then
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Black
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                ElseIf UCase(Trim(rs!Estatus)) = "ELIMINADO" Then
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Black
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                End If

                ' Only a Tipo of exactly "ANTICIPO" after trimming, which is case-sensitive, marks
                ' the type, series and folio cells yellow with dark blue text. Every other type
                ' gets sea green with black text.
                If Trim(rs!Tipo) = "ANTICIPO" Then

                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = Color.LightYellow
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColSerie").Style.BackColor = Color.LightYellow
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColFolio").Style.BackColor = Color.LightYellow

                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = Color.DarkBlue
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColSerie").Style.ForeColor = Color.DarkBlue
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColFolio").Style.ForeColor = Color.DarkBlue
                Else

                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = Color.LightSeaGreen
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColSerie").Style.BackColor = Color.LightSeaGreen
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColFolio").Style.BackColor = Color.LightSeaGreen

                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = Color.Black
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColSerie").Style.ForeColor = Color.Black
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColFolio").Style.ForeColor = Color.Black

                End If

                linea = linea + 1

                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1

            End While

        End If

        Me.Cursor = Cursors.Default
        ' The title shows the number of records read, for example "(12) Documentos Encontrados".
        ' With no rows it shows 0.
        Me.Text = My.Application.Info.ProductName & " (" & linea & ") " & "Documentos Encontrados "


        rs.Close()
        rs = Nothing

        Exit Sub

' Closes the reader only if it was created and is still open, so the handler also works when the
' error happened before ExecuteReader.
MalHecho:
        Me.Cursor = Cursors.Default
        If rs IsNot Nothing AndAlso Not rs.IsClosed Then rs.Close()
        rs = Nothing
        MsgBox(Err.Description, vbOKOnly + vbCritical, "Error ( RellenaGrid )")

    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub


    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        ' Mode 1 marks a new document. Controls are enabled before Reset clears them, and the date
        ' picker gets focus to start the entry.
        AccionPedidoVenta = 1
        DesActivaAcciones()
        Call ActivaOpciones()
        Call ActivaControles()
        Call Reset() 'pone vacios los controles
        ResetTABS()
        DpFecha.Focus()
        iOpcEx1 = 1
        Me.Text = My.Application.Info.ProductName + " ( " + "Nuevo DOCUMENTO" + " )"

    End Sub

    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click

        ' An empty grid has no row to read a key from, so the handler stops here.
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        AccionPedidoVenta = 2
        ' Clears the form before the checks below, so a rejected document never leaves older data
        ' on screen.
        Call Reset() 'pone vacios los controles
        Cve_DoctoANT = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString())

        ' DameEstatusCLI_EdoCta returns an indexed result. Here element 1 is used as the document
        ' status and element 3 as the authorization flag.
        Dim SOLICITUD_AUTORIZACION = DameEstatusCLI_EdoCta(Cve_DoctoANT)

        EstatusPedidoVenta = SOLICITUD_AUTORIZACION(1)

        Dim AUTORIZADO As String = SOLICITUD_AUTORIZACION(3).ToString().Trim()

        ' Only documents still in CAPTURA can be edited, and only if the client has not authorized
        ' them (flag "1").
        If UCase(Trim(EstatusPedidoVenta)) <> "CAPTURA" Then
            MsgBox("El Documento Seleccionado : " + Trim(Cve_DoctoANT) + " No Presenta un Estatus de Captura, no es Posible Modificarlo", MsgBoxStyle.Critical, "Estatus Incorrecto")
            Exit Sub
        End If

        If AUTORIZADO.ToString().Trim() = "1" Then
            MsgBox("El Documento Seleccionado : " + Trim(Cve_DoctoANT) + " ya fue autorizado por el Cliente, no es Posible Modificarlo", MsgBoxStyle.Critical, "Estatus Incorrecto")
            Exit Sub
        End If

        ' Editing is enabled only after TraerDatosDocto loads the document. If it is not found,
        ' the user is told to refresh the grid.
        If TraerDatosDocto(Cve_DoctoANT) = True Then
            DesActivaAcciones()
            Call ActivaOpciones()
            Call ActivaControles()
            ResetTABS()
            Me.Text = My.Application.Info.ProductName + " ( " + "Modificar " + "Documento" + " )"
        Else
            MsgBox("El Documento Seleccionado No Se Localizo, Refresca Datos e Intenta de Nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
        End If
    End Sub

    Private Sub cmdConsultar_Click(sender As Object, e As EventArgs) Handles cmdConsultar.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        ' Mode 3 is read-only: the document is loaded, then its controls are disabled while the
        ' options stay enabled.
        AccionPedidoVenta = 3
        Cve_DoctoANT = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString())
        If TraerDatosDocto(Cve_DoctoANT) = True Then
            DesActivaControles()
            Call ActivaOpciones()
            DesActivaAcciones()
            ResetTABS()
            Me.Text = My.Application.Info.ProductName + " ( " + "Consultando " + "DOCUMENTO" + " )"
        Else
            MsgBox("El DOCUMENTO Seleccionado no se localizo, refresca los datos e intenta de nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
        End If

    End Sub

    Private Sub cmdEliminar_Click(sender As Object, e As EventArgs) Handles cmdEliminar.Click
        ' With an empty grid the handler returns without a message.
        If Grid.Rows.Count <= 0 Then Exit Sub
        AccionPedidoVenta = 4

        ' Errors from here on go to HayErrorEliminar, which only shows the error text.
        On Error GoTo HayErrorEliminar

        Dim iCurrentRow As Int32 = Grid.CurrentRow.Index

        Dim sFolio As String

        If iCurrentRow < 0 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        sFolio = Grid.Rows(iCurrentRow).Cells("ColCve_Documento").Value
        Dim sEstatus As String
        Dim sFolioCli As String


        ' From the status lookup, element 1 is the status and element 2 is the client folio sent
        ' to the request form. Elements 4 and 5 go to sAutorizado and sAccion.
        Dim SOLICITUD_AUTORIZACION = DameEstatusCLI_EdoCta(sFolio)

        sEstatus = SOLICITUD_AUTORIZACION(1)

        sFolioCli = SOLICITUD_AUTORIZACION(2)

        sAutorizado = SOLICITUD_AUTORIZACION(4)

        sAccion = SOLICITUD_AUTORIZACION(5)

        ' If a CANCELAR request for this document is already pending in CLI_EdoCta, the user must
        ' confirm before going on; answering No ends the handler.
        If ExisteCliSolicitudAutorizacion(sFolio, "CLI_EdoCta", "CANCELAR") = True Then

            If MsgBox("Ya existe una Solicitud de Cancelacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", vbQuestion + vbYesNo, "Solicitud de Autorizacion ") = vbNo Then
                Exit Sub
            End If

        End If

        ' A CAPTURA document is cancelled directly, once the user confirms and gives a reason.
        If UCase(Trim(sEstatus)) = "CAPTURA" Then

            If MsgBox("Deseas Cancelar  el Documento : " + Trim(sFolio) + " ?", vbYesNo + vbQuestion, "Confirmar") = MsgBoxResult.No Then
                Exit Sub
            End If

            Dim path As String = InputBox("Razon de Cancelacion:", "Cancelar Movimiento : " + sFolio.Trim, "", -1, -1)
            ' The reason must hold 1 to 200 characters after trimming. A blank entry, or Cancel in
            ' the InputBox, aborts; a 201-character reason is rejected and nothing is cancelled.
            If path.Trim.Length = 0 Then
                MsgBox("La operacion solicitada ha sido cancelada ", vbInformation, "Cancelacion de Movimiento")
            Else
                If path.Trim.Length > 200 Then
                    MsgBox("La Razon de cancelacion  es demasiado extensa, intente nuevamente ", vbInformation, "Cancelacion de Movimiento")
                Else

                    ' The grid is reloaded only when the cancellation procedure reports success,
                    ' so the row shows its new status.
                    If CLI_SP_CancelaAnticipo(sFolio.Trim, path.Trim) = True Then

                        MsgBox("El movimiento " + sFolio.Trim + " se cancelo satisfactoriamente ", vbExclamation + vbOKOnly, "Atencion")
                        RellenaGrid()
                    End If
                End If

            End If
        Else
            ' For any status other than CAPTURA, the request form is filled from the grid row and
            ' the status lookup. The request goes to the CONTROL department for table CLI_EdoCta
            ' and carries the current timestamp.
            FrmCliSolicitaCancelacion.txtTipoAutorizacion.Text = "CANCELAR"

            FrmCliSolicitaCancelacion.txtDocumento.Text = sFolioCli

            FrmCliSolicitaCancelacion.txtId_Cliente.Text = Grid.Rows(iCurrentRow).Cells("ColCliente").Value
            FrmCliSolicitaCancelacion.TxtCliente.Text = Grid.Rows(iCurrentRow).Cells("ColNombreCliente").Value

            FrmCliSolicitaCancelacion.txt_Id_Sucursal.Text = Grid.Rows(iCurrentRow).Cells("ColSucursal").Value
            FrmCliSolicitaCancelacion.txtTotal.Text = Grid.Rows(iCurrentRow).Cells("ColTotal").Value

            FrmCliSolicitaCancelacion.txtTabla.Text = "CLI_EdoCta"

            FrmCliSolicitaCancelacion.txtDeptoAutoriza.Text = "CONTROL"
            FrmCliSolicitaCancelacion.txtMovimiento.Text = sFolio

            FrmCliSolicitaCancelacion.txtConcepto.Text = Grid.Rows(iCurrentRow).Cells("ColConcepto").Value


            FrmCliSolicitaCancelacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")

            ' The maroon, semi-transparent look sets the request form apart before it opens as a
            ' modal dialog.
            FrmCliSolicitaCancelacion.BackColor = Color.Maroon
            FrmCliSolicitaCancelacion.Opacity = 0.9

            FrmCliSolicitaCancelacion.ShowDialog()

        End If



        Exit Sub
' Shows the error text under the "Cancelar Anticipo" title and leaves the grid as it was.
HayErrorEliminar:
        MsgBox(Err.Description, vbOKOnly + vbCritical, "Error ( Cancelar Anticipo )")

    End Sub

End Class
