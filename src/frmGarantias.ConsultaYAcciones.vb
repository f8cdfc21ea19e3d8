' Loads document records from a SQL query into the grid, colouring each row by status, and handles
' the export, exit, new, modify, view and cancel buttons. The modify and view handlers take the
' document key from the selected row's ColVenta cell into the shared PedidoVenta field. They set
' the shared AccionPedidoVenta mode (1 new, 2 modify, 3 view, 4 cancel) and then call
' TraerDatosPedidoVenta. Modify and cancel first read the document's status through
' DameEstatusPedidoVenta rather than from the grid. A successful quotation cancellation calls
' RellenaGrid again so the grid shows the new status.
Imports System.Data.SqlClient

Partial Public Class frmGarantias
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the query text with EstableceSql and runs it on the shared Glb_CnnServer connection.
    ''' Each record becomes one grid row. Any runtime error jumps to ErrorS, which restores the
    ''' cursor, closes the reader and shows the error text.
    ''' </summary>
    Public Sub RellenaGrid()
        On Error GoTo ErrorS
        Dim sqlStr As String = ""

        sqlStr = EstableceSql()

        Dim Cmd As New SqlCommand(sqlStr, Glb_CnnServer)
        Dim Reader As SqlDataReader
        Reader = Cmd.ExecuteReader
        Dim Fila As Long = 0
        Dim Documento As String
        Dim Autorizado As String
        Cursor = Cursors.WaitCursor
        ' Clearing first means each call replaces the grid contents instead of appending to them.
        ' With no records the grid stays empty and the title reports 0.
        Grid.Rows.Clear()
        Documento = ""
        Autorizado = ""
        Barra.Value = 0
        If (Reader.HasRows = True) Then
            While Reader.Read()
                ' The progress bar is kept at its maximum. After the first record Fila is 1,
                ' Maximum becomes 1 and Value 1. The next record sets Value to Fila (1) before
                ' raising Maximum to 2 and Value to 2.
                Barra.Value = Fila
                Autorizado = Trim(Reader("Autorizado"))
                Documento = Trim(Reader("Accion"))

                ' The value order must match the grid's column order. Text fields are trimmed,
                ' Fecha is shown as day/month/year, Fum also includes the time, and the five
                ' amount fields are formatted to two decimals.
                Grid.Rows.Add(Trim(Documento), Autorizado, Trim(Reader("TipoDocto")), Trim(Reader("id_sucursal")), Trim(Reader("TipoServicio")), Trim(Reader("MovimientoTaller")),
                Trim(Reader("Caso")), Trim(Reader("movimiento")), Trim(Reader("Estatus")), Format(Reader("Fecha"), "dd/MM/yyyy"), Trim(Reader("Poliza")),
                Trim(Reader("CPoliza")), Trim(Reader("Id_Cliente")), Trim(Reader("NombreCliente")), Trim(Reader("Concepto")), Trim(Reader("Renglones")),
                FormatNumber(Reader("cantidad"), 2), FormatNumber(Reader("SubTotal"), 2), FormatNumber(Reader("impuestoart"), 2), FormatNumber(Reader("descuentoart"), 2),
                    FormatNumber(Reader("neto"), 2), Trim(Reader("Moneda")), Trim(Reader("Tcambio")), Trim(Reader("TipoCredito")), Format(Reader("Fum"), "dd/MM/yyyy HH:mm:ss"),
                    Trim(Reader("id_Usuario")), Trim(Reader("RFC")))

                ' Status is matched case-insensitively after trimming. CAPTURA gives gray,
                ' ACTUALIZAD and NORMAL give light yellow, CANCELADO gives black with white text,
                ' and REVOCADO gives maroon. Any other status keeps the grid's default colours.
                If Trim(Reader("Estatus")).ToString.ToUpper = "CAPTURA" Then
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGray
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                ElseIf Trim(Reader("Estatus")).ToString.ToUpper = "ACTUALIZAD" Then
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                ElseIf Trim(Reader("Estatus")).ToString.ToUpper = "NORMAL" Then
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                ElseIf Trim(Reader("Estatus")).ToString.ToUpper = "CANCELADO" Then
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Black
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                ElseIf Trim(Reader("Estatus")).ToString.ToUpper = "REVOCADO" Then
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Maroon
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                End If

                ' These cell styles are applied after the row colours, and a cell's own style
                ' takes precedence over the row default. The service columns therefore stay green
                ' and ColTipoDocto stays blue on white whatever the status.
                Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColTipoServicio").Style.BackColor = System.Drawing.Color.LightGreen
                Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColServicio").Style.BackColor = System.Drawing.Color.LightGreen
                Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = System.Drawing.Color.White
                Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = System.Drawing.Color.DarkBlue

                Fila = Fila + 1
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
            End While
        End If
        Cursor = Cursors.Default

        ' Hides columns by index. If the grid columns follow the Rows.Add order, these are
        ' TipoServicio, MovimientoTaller and Caso.
        If Glb_Id_Empresa = "EAGLE" Then
            Grid.Columns(4).Visible = False
            Grid.Columns(5).Visible = False
            Grid.Columns(6).Visible = False
        End If
        ' The title shows how many records were loaded, counted by Fila.
        Me.Text = My.Application.Info.ProductName & " (" & Fila & ") Documentos Encontrados "
        Reader.Close()
        Reader = Nothing
        Exit Sub
ErrorS:
        Cursor = Cursors.Default
        ' The error may occur before ExecuteReader returns, so the reader is closed only if it
        ' exists.
        If Reader IsNot Nothing Then Reader.Close()
        Reader = Nothing
        MsgBox(Err.Description, vbOKOnly, "Error ( RellenaGrid )")
    End Sub

    Private Sub BtnExportarAExcel_Click(sender As Object, e As EventArgs) Handles BtnExportarAExcel.Click
        ' Exports the whole grid only after the user confirms. The wait cursor covers the export
        ' call.
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", vbQuestion + vbYesNo, "Exportar a Excel") = vbYes Then
            Cursor = Cursors.WaitCursor
            ExportaraExcel(Grid, Me, "")
            Cursor = Cursors.Default
        End If

    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        ' Mode 1 starts a new document. Actions are disabled while options and input controls are
        ' enabled and all fields and tabs are reset.
        AccionPedidoVenta = 1
        DesActivaAcciones()
        ActivaOpciones()
        ActivaControles()
        Reset()
        resetArticulo()
        ResetTABS()
        DpFecha.Focus()
        Me.Text = My.Application.Info.ProductName & " ( Nuevo DOCUMENTO )"
    End Sub

    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        ' This guard only checks that the grid has rows. The row used is the one holding the
        ' current cell.
        If Grid.Rows.Count < 1 Then : MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbInformation + vbOKOnly, "Celda Invalida") : Exit Sub : End If
        AccionPedidoVenta = 2
        Reset()
        resetArticulo()
        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString
        ' In the returned array, element 1 is used as the status and element 3 as the authorized
        ' flag.
        Dim Documento As String() = DameEstatusPedidoVenta(PedidoVenta)
        EstatusPedidoVenta = Documento(1)
        Dim Autorizado As String = Documento(3).ToString.Trim

        ' Only documents in CAPTURA status that the client has not authorized ("1") can be edited.
        ' Both checks exit before any data is loaded.
        If UCase(Trim(EstatusPedidoVenta)) <> "CAPTURA" Then
            MsgBox("El Documento Seleccionado : " & Trim(PedidoVenta) & " No Presenta un Estatus de Captura, no es Posible Modificarlo", vbCritical + vbOKOnly, "Estatus Incorrecto") : Exit Sub
        End If

        If Autorizado.ToString.Trim = "1" Then
            MsgBox("El Documento Seleccionado : " & Trim(PedidoVenta) & " ya fue autorizado por el Cliente, no es Posible Modificarlo", vbCritical + vbOKOnly, "Estatus Incorrecto") : Exit Sub
        End If

        ' The form switches to edit mode only if the document's data loads. Otherwise the user is
        ' told to refresh.
        If TraerDatosPedidoVenta(PedidoVenta) = True Then

            DesActivaAcciones()
            ActivaOpciones()
            ActivaControles()
            ResetTABS()
            Me.Text = My.Application.Info.ProductName & " ( Modificar Documento )"
        Else
            MsgBox("El Documento Seleccionado No Se Localizo, Refresca Datos e Intenta de Nuevo", vbCritical + vbOKOnly, "DOCUMENTO no Localizado")
        End If
    End Sub

    Private Sub cmdConsultar_Click(sender As Object, e As EventArgs) Handles cmdConsultar.Click

        If Grid.Rows.Count < 1 Then : MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbInformation + vbOKOnly, "Celda Invalida") : Exit Sub : End If
        ' Mode 3 loads the same data as modify but disables the input controls, so the document is
        ' read-only and no status check is needed.
        AccionPedidoVenta = 3
        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString

        If TraerDatosPedidoVenta(PedidoVenta) = True Then
            DesActivaControles()
            ActivaOpciones()
            DesActivaAcciones()
            ResetTABS()
            Me.Text = My.Application.Info.ProductName & " ( Consultando DOCUMENTO )"
        Else
            MsgBox("El DOCUMENTO Seleccionado no se localizo, refresca los datos e intenta de nuevo", vbCritical + vbOKOnly, "DOCUMENTO no Localizado")
        End If

    End Sub

    Private Sub cmdEliminar_Click(sender As Object, e As EventArgs) Handles cmdEliminar.Click
        ' The mode is set to 4 before any check, so it stays 4 even if the handler exits early.
        AccionPedidoVenta = 4
        On Error GoTo jError
        ' With no current row, CurrentRow is Nothing and reading Index raises an error. On Error
        ' then sends control to jError instead of the message below.
        Dim r1 As Integer = Grid.CurrentRow.Index
        If r1 < 0 Then : MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbInformation + vbOKOnly, "Celda Invalida") : Exit Sub : End If
        Dim PedidoVenta As String
        PedidoVenta = Grid.Rows(r1).Cells("ColVenta").Value

        ' Here elements 1, 2, 4 and 5 are read as status, document type, authorized flag and
        ' action. The last two are stored in the shared sAutorizado and sAccion fields.
        Dim Documento As String() = DameEstatusPedidoVenta(PedidoVenta)

        Dim EstatusPedidoVenta As String = Documento(1)
        Dim TipoDocumento As String = Documento(2)
        sAutorizado = Documento(4)
        sAccion = Documento(5)

        ' A quotation is cancelled directly after confirmation, and the grid is reloaded only when
        ' CLI_SP_CancelaCotizacionoFactura returns True.
        If TipoDocumento.Trim.ToUpper = "COTIZACION" Then

            If EstatusPedidoVenta.Trim.ToUpper = "CANCELADO" Then
                MsgBox("La Cotizacion ya ha sido  CANCELADA ", vbExclamation + vbOKOnly, "Estatus Incorrecto")
            Else
                If MsgBox("Deseas Cancelar  el Documento : " & Trim(PedidoVenta) & " ?", vbQuestion + vbYesNo, "Confirmar") = vbNo Then Exit Sub
                If CLI_SP_CancelaCotizacionoFactura(PedidoVenta.Trim) = True Then
                    MsgBox("La Cotizacion se cancelo satisfactoriamente ", vbExclamation + vbOKOnly, "Atencion")
                    RellenaGrid()
                End If
            End If
        ElseIf TipoDocumento.Trim.ToUpper = "FACTURA" Then

            ' An invoice is not cancelled here. An approval request to revoke it is opened
            ' instead. If a REVOCAR request for this invoice already exists in FACTURAS, the user
            ' chooses whether to send another.
            If EstatusPedidoVenta.Trim.ToUpper <> "CANCELADO" And EstatusPedidoVenta.Trim.ToUpper <> "REVOCADO" Then
                Dim EnviarSolicitudRevocar As Boolean = True
                Dim ExisteRevocarSolicitudAutorizacion As Boolean = ExisteCliSolicitudAutorizacion(PedidoVenta, "FACTURAS", "REVOCAR")
                If ExisteRevocarSolicitudAutorizacion = True Then
                    If MsgBox("Ya existe una Solicitud de Cancelacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", vbQuestion + vbYesNo, "Solicitud de Autorizacion ") = vbNo Then
                        EnviarSolicitudRevocar = False
                    End If
                End If

                If EnviarSolicitudRevocar = True Then
                    'Debe solicitar la autorizacion para revocar la factura ->
                    With FrmCliSolicitaAutorizacion
                        .txtTipoAutorizacion.Text = "REVOCAR"
                        .txtDocumento.Text = Grid.Rows(r1).Cells("ColTipoDocto").Value
                        .txtId_Cliente.Text = Grid.Rows(r1).Cells("ColCliente").Value
                        .TxtCliente.Text = Grid.Rows(r1).Cells("ColNombreCliente").Value
                        .txt_Id_Sucursal.Text = Grid.Rows(r1).Cells("ColSucursal").Value
                        .txtTotal.Text = Grid.Rows(r1).Cells("ColImporte").Value
                        .txtTabla.Text = "FACTURAS"
                        .txtDeptoAutoriza.Text = "ALMACEN"
                        .txtMovimiento.Text = PedidoVenta ' Documento
                        .txtConcepto.Text = Grid.Rows(r1).Cells("ColConcepto").Value
                        .txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
                        FrmCliSolicitaAutorizacion.BackColor = Color.Maroon
                        FrmCliSolicitaAutorizacion.Opacity = 0.9
                        FrmCliSolicitaAutorizacion.ShowDialog()
                    End With
                End If
            ElseIf EstatusPedidoVenta.Trim.ToUpper = "CANCELADO" Or EstatusPedidoVenta.Trim.ToUpper = "REVOCADO" Then
                MsgBox("La Factura ya ha sido  REVOCADA ", vbExclamation + vbOKOnly, "Estatus Incorrecto")
            End If

        End If

        Exit Sub
jError:
        ' Any runtime error in the handler ends here, including the failure to read a missing
        ' current row.
        MsgBox(Err.Description, vbOKOnly, "Error ( Cancelar Cotizacion )")
    End Sub

End Class
