' Lists warranty credit notes (NCR) in a grid and runs the new, modify, view and cancel actions on
' them. RellenaGrid runs the query from EstableceSql on the shared connection and fills Grid,
' coloring each row by warranty type and status. The action buttons set AccionNCRGarantias first,
' and CmdAceptar_Click and txtCliente_LostFocus read it later to decide what to validate and save.
' Modify and view read the selected row's ColNCRGarantia value and pass it to TraerDatosGarantia,
' which fills the header and linked-invoice controls and then loads the detail grid. Cancelling
' runs the cancel procedure directly for documents in CAPTURA and opens an authorization request
' otherwise.
Imports System.Data.SqlClient

Partial Public Class frmNCGarantias
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads the whole grid from the database. Any runtime error jumps to L0, which restores the
    ''' cursor, closes the reader and shows the error text. Rows already added stay in the grid.
    ''' </summary>
    Public Sub RellenaGrid()
        On Error GoTo L0
        Dim SQL As String, TmpCliente As String = "", TmpUsuario As String = "", TmpProd As String = "", TmpDesc As String = ""

        SQL = ""

        ' Every column name read below must be in the result set EstableceSql builds, or the first
        ' missing one raises an error and ends the load.
        SQL = EstableceSql()

        Dim cmd As New SqlCommand(SQL, Glb_cnnServer)
        Dim DR As SqlDataReader
        Dim Nreg As Integer

        ' ExecuteReader needs Glb_cnnServer to be already open, and no other reader can be active
        ' on it.
        DR = cmd.ExecuteReader

        Nreg = 0
        Me.Cursor = Cursors.WaitCursor
        ' The grid is cleared before reading, so a refresh replaces the rows instead of appending
        ' to them.
        Grid.Rows.Clear()
        Barra.Value = 0
        If DR.HasRows Then
            Do While DR.Read
                ' Value is always set to the number of rows read so far, and Maximum is raised
                ' before Value is incremented, so Value never goes above Maximum. Trace: the first
                ' row goes from Value 0 to Maximum 1 and Value 1, the second from 1 to 2, so the
                ' bar stays full and Value ends equal to Nreg.
                Barra.Value = Nreg

                TmpUsuario = Trim(DR.Item("Autorizado"))
                ' TmpCliente holds the Accion column, not a client, and it becomes the first grid
                ' column.
                TmpCliente = Trim(DR.Item("Accion"))

                ' The 27 values must match the grid's column order. Trim and Format convert each
                ' value to text, so a NULL in any of these columns raises a conversion error and
                ' the load ends through L0.
                Grid.Rows.Add(Trim(TmpCliente), TmpUsuario, Trim(DR.Item("id_sucursal")),
                              Trim(DR.Item("movimiento")), Trim(DR.Item("pedido_mov")),
                              Trim(DR.Item("Estatus")), Trim(DR.Item("cfdi_uuid")), Trim(DR.Item("cfdi_canc_acuse")),
                              Format(DR.Item("Fecha"), "dd/MM/yyyy"), Trim(DR.Item("Poliza")), Trim(DR.Item("CPoliza")),
                              Trim(DR.Item("Id_Cliente")), Trim(DR.Item("NombreCliente")), Trim(DR.Item("Concepto")),
                              Trim(DR.Item("Renglones")), FormatNumber(DR.Item("cantidad"), 2), FormatNumber(DR.Item("SubTotal"), 2),
                              FormatNumber(DR.Item("impuestoart"), 2), FormatNumber(DR.Item("descuentoart"), 2),
                              FormatNumber(DR.Item("neto"), 2), Trim(DR.Item("Moneda")),
                              Trim(DR.Item("Tcambio")), Trim(DR.Item("TipoDocto")), Trim(DR.Item("TipoCredito")),
                              Format(DR.Item("Fum"), "dd/MM/yyyy HH:mm:ss"),
                              Trim(DR.Item("id_Usuario")), Trim(DR.Item("RFC")))


                ' Warranty type "RE" (after trimming, in any case) gets aquamarine on maroon.
                ' Every other type gets wheat on dark blue.
                If Trim(DR.Item("TipoGarantia")).ToString.ToUpper = "RE" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.MediumAquamarine
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Maroon
                Else
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Wheat
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkBlue
                End If

                ' The status checks run after the type colors. A CANCELADO status therefore
                ' replaces the whole-row colors, while CAPTURA and ACTUALIZAD color only the
                ' status cell.
                If Trim(DR.Item("Estatus")).ToString.ToUpper = "CAPTURA" Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColEstatus").Style.BackColor = Color.LightGray
                End If
                If Trim(DR.Item("Estatus")).ToString.ToUpper = "ACTUALIZAD" Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColEstatus").Style.BackColor = Color.LightYellow
                End If
                If Trim(DR.Item("Estatus")).ToString.ToUpper = "CANCELADO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Maroon
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                End If

                ' Setting the style on the cell overrides the row default, so ColFact always shows
                ' white on dark blue whatever the type or status.
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColFact").Style.BackColor = Color.White
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColFact").Style.ForeColor = Color.DarkBlue

                Nreg = Nreg + 1
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
            Loop
        End If

        Me.Cursor = Cursors.Default
        ' The window title shows how many documents were loaded.
        Me.Text = My.Application.Info.ProductName & " (" & Nreg & ") Documentos Encontrados "

        DR.Close()
        DR = Nothing

        Exit Sub
L0:
        Me.Cursor = Cursors.Default
        ' The check is needed because the error can happen before the reader is opened or after it
        ' is closed.
        If DR IsNot Nothing AndAlso Not DR.IsClosed Then DR.Close()
        DR = Nothing
        MsgBox(Err.Description, vbOKOnly, "Error ( RellenaGrid )")
    End Sub
    ''' <summary>
    ''' Exports the rows currently in Grid, including any filtering already applied, and only after
    ''' the user answers Yes.
    ''' </summary>
    Private Sub BtnExporta_a_Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExporta_a_Excel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", vbQuestion + vbYesNo, "Exportar a Excel") = vbYes Then

            Me.Cursor = Cursors.WaitCursor

            Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default

        End If

    End Sub
    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSalir.Click
        ' Clears the form's controls before the form closes.
        Reset()
        Me.Close()
    End Sub
    ''' <summary>
    ''' The mode is set first because the enable/disable helpers, the client LostFocus handler and
    ''' CmdAceptar_Click all check AccionNCRGarantias.
    ''' </summary>
    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        AccionNCRGarantias = evTipoAccionNCRGarantias.NuevaNCRGarantias

        DesActivaAcciones()
        ActivaOpciones()
        ActivaControles()
        Reset()
        ResetTABS()

        DpFecha.Focus()

        Me.Text = My.Application.Info.ProductName & " ( Nuevo DOCUMENTO )"
    End Sub
    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click

        ' Only checks that the grid has rows. The selected row comes from Grid.CurrentCell.
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If

        AccionNCRGarantias = evTipoAccionNCRGarantias.NCRGarantias_Mod

        Reset()

        ' The credit note's movement key is taken from the ColNCRGarantia cell of the current row.
        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColNCRGarantia").Value.ToString

        ' DameEstatusPedidoVenta returns an array whose index 1 holds the status. cmdEliminar also
        ' reads indexes 2, 4 and 5.
        Dim Estatus() As String = DameEstatusPedidoVenta(PedidoVenta)
        EstatusPedidoVenta = Estatus(1)

        ' Only documents still in CAPTURA can be edited. Any other status stops here with a
        ' message.
        If UCase(Trim(EstatusPedidoVenta)) <> "CAPTURA" Then

            MsgBox("El Documento Seleccionado : " & Trim(PedidoVenta) & " No Presenta un Estatus de Captura, no es Posible Modificarlo", MsgBoxStyle.Critical, "Estatus Incorrecto")
            Exit Sub

        End If

        ' The form switches to edit mode only when the document was found and loaded.
        If TraerDatosGarantia(PedidoVenta) = True Then

            DesActivaAcciones()
            ActivaOpciones()
            ActivaControles()
            ResetTABS()

            Me.Text = My.Application.Info.ProductName & " ( Modificar Documento )"

        Else

            MsgBox("El Documento Seleccionado No Se Localizo, Refresca Datos e Intenta de Nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")

        End If

    End Sub
    ''' <summary>
    ''' Loads the document the same way as modify, but with no status check and with the controls
    ''' left disabled for read-only viewing.
    ''' </summary>
    Private Sub cmdConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConsultar.Click

        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If

        AccionNCRGarantias = evTipoAccionNCRGarantias.ConsultaNCRGarantias

        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColNCRGarantia").Value.ToString

        If TraerDatosGarantia(PedidoVenta) = True Then

            DesActivaControles()
            ActivaOpciones()
            DesActivaAcciones()
            ResetTABS()

            Me.Text = My.Application.Info.ProductName & " ( Consultando DOCUMENTO )"

        Else
            MsgBox("El DOCUMENTO Seleccionado no se localizo, refresca los datos e intenta de nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
        End If

    End Sub
    Private Sub cmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        Dim CvePedido As String, Status As String, MovPedido As String
        Dim Fila As Integer

        AccionNCRGarantias = evTipoAccionNCRGarantias.NCRGarantias_Eli

        ' The current row is read through CurrentRow, so an empty grid or a grid with no selection
        ' gives -1 and stops here.
        If Me.Grid.CurrentRow Is Nothing Then
            Fila = -1
        Else
            Fila = Me.Grid.CurrentRow.Index
        End If

        If Fila < 0 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If

        CvePedido = Grid.Rows(Fila).Cells("ColNCRGarantia").Value

        ' Index 1 is the status and index 2 is the document placed in the request. Indexes 4 and 5
        ' go into the shared fields sAutorizado and sAccion.
        Dim Estatus() As String = DameEstatusPedidoVenta(CvePedido)
        Status = Estatus(1)
        MovPedido = Estatus(2)
        sAutorizado = Estatus(4)
        sAccion = Estatus(5)

        ' This only warns about a pending cancellation request for the same document. The user can
        ' still go on and create another one.
        If ExisteCliSolicitudAutorizacion(CvePedido, "FACTURAS", "CANCELAR") = True Then
            If MsgBox("Ya existe una Solicitud de Cancelacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", vbQuestion + vbYesNo, "Solicitud de Autorizacion ") = vbNo Then
                Exit Sub
            End If
        End If

        ' A document in CAPTURA is cancelled right away after the user confirms and gives a
        ' reason. Any other status goes to an authorization request instead.
        If UCase(Trim(Status)) = "CAPTURA" Then
            If MsgBox("Deseas Cancelar  el Documento : " & Trim(CvePedido) & " ?", MsgBoxStyle.Question + vbYesNo, "Confirmar") = vbNo Then
                Exit Sub
            End If

            ' InputBox returns an empty string when the user presses Cancel, so cancelling the box
            ' and leaving the reason blank both abort.
            Dim Razon As String = InputBox("Razon de Cancelacion:", "Cancelar Movimiento : " & CvePedido.Trim, "")

            If Razon.Trim.Length = 0 Then
                MsgBox("La operacion solicitada ha sido cancelada ", vbInformation, "Cancelacion de Movimiento")
                Exit Sub
            End If
            ' The trimmed reason may be at most 200 characters. For example, 201 characters is
            ' rejected and nothing is cancelled.
            If Razon.Trim.Length > 200 Then
                MsgBox("La Razon de cancelacion  es demasiado extensa, intente nuevamente ", vbInformation, "Cancelacion de Movimiento")
                Exit Sub
            End If

            ' The grid is reloaded only when the cancellation succeeds, so the row then shows the
            ' CANCELADO colors.
            If CLI_SP_CancelarNCRGarantia(CvePedido.Trim, Razon.Trim) = True Then
                MsgBox("El movimiento " & CvePedido.Trim & " se cancelo satisfactoriamente ", vbExclamation, "Atencion")
                RellenaGrid()
            End If

        Else
            ' The request form is filled from the selected row. Its table and type ("FACTURAS",
            ' "CANCELAR") are the same ones the pending-request check above searches for.
            FrmCliSolicitaAutorizacion.txtTipoAutorizacion.Text = "CANCELAR"
            FrmCliSolicitaAutorizacion.txtDocumento.Text = MovPedido
            FrmCliSolicitaAutorizacion.txtId_Cliente.Text = Grid.Rows(Fila).Cells("ColCliente").Value
            FrmCliSolicitaAutorizacion.TxtCliente.Text = Grid.Rows(Fila).Cells("ColNombreCliente").Value
            FrmCliSolicitaAutorizacion.txt_Id_Sucursal.Text = Grid.Rows(Fila).Cells("ColSucursal").Value
            FrmCliSolicitaAutorizacion.txtTotal.Text = Grid.Rows(Fila).Cells("ColTotal").Value
            FrmCliSolicitaAutorizacion.txtTabla.Text = "FACTURAS"
            FrmCliSolicitaAutorizacion.txtDeptoAutoriza.Text = "CONTROL"
            FrmCliSolicitaAutorizacion.txtMovimiento.Text = CvePedido

            FrmCliSolicitaAutorizacion.txtConcepto.Text = Grid.Rows(Fila).Cells("ColConcepto").Value
            FrmCliSolicitaAutorizacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
            FrmCliSolicitaAutorizacion.BackColor = Color.Maroon
            FrmCliSolicitaAutorizacion.Opacity = 0.9
            ' Shown modally, so this handler waits until the request form is closed.
            FrmCliSolicitaAutorizacion.ShowDialog()

        End If

    End Sub
    ''' <summary>
    ''' Loads one credit note by movement into the header and linked-invoice controls. It returns
    ''' True only when the query returned rows, and iOpcEx1 is 1 only on success.
    ''' </summary>
    Public Function TraerDatosGarantia(sMovNCR As String) As Boolean

        On Error GoTo L0

        Dim cmd As SqlCommand
        Dim DR As SqlDataReader
        Dim SQL As String, Cont As Integer

        iOpcEx1 = 0
        SQL = ""
        SQL = SQL & "   Select NCR.TipoGarantia, NCR.movimiento,  NCR.Serie, NCR.Folio, NCR.Fecha, NCR.id_sucursal, NCR.ID_Cliente ,"
        SQL = SQL & "  NCR.NomFac, NCR.rfc, NCR.concepto, NCR.moneda, NCR.tcambio, "
        SQL = SQL & "  NCR.Renglones, NCR.cantidad, NCR.Subtotal, NCR.impuestoart, NCR.Descuentoart, NCR.neto,NCR.Estatus,"
        ' The linked invoice is joined with LEFT JOIN and every invoice column goes through
        ' coalesce. A note with no matching invoice still loads, with empty texts, zero amounts
        ' and the fixed fallback date.
        SQL = SQL & "  coalesce(Fact.movimiento,'')as MovimientoFact,  coalesce(Fact.Serie,'')as SerieFact, coalesce(Fact.Folio,'')as FolioFact, "
        SQL = SQL & "  coalesce(Fact.Fecha,'01/01/1999')as FechaFact, coalesce(Fact.concepto,'')as ConceptoFact, "
        SQL = SQL & "  coalesce(Fact.Renglones,0) as RenglonesFact, coalesce(Fact.cantidad,0)as CantidadFact, coalesce(Fact.Subtotal,0)as SubtotalFact, coalesce(Fact.impuestoart,0) as ImpuestoFact, coalesce(Fact.Descuentoart,0)as DesctoFact, coalesce(Fact.neto,0)as NetoFact,coalesce(Fact.Estatus,'') as EstatusFact,"
        SQL = SQL & "  coalesce(NCR.Refacturacion,0) causa "
        SQL = SQL & "  From  Facturas NCR "
        SQL = SQL & "  inner join Clientes C on NCR.id_Cliente = C.id_Cliente    "
        ' The invoice is matched by the note's pedido_mov and the same client, so an invoice from
        ' another client is never linked.
        SQL = SQL & "  left join Facturas Fact on NCR.pedido_mov=Fact.movimiento and NCR.id_cliente=Fact.id_cliente"
        SQL = SQL & " Where NCR.movimiento = @Movimiento"

        cmd = New SqlCommand(SQL, Glb_cnnServer())
        ' The movement is passed as a parameter, trimmed, and not concatenated into the SQL text.
        cmd.Parameters.AddWithValue("@Movimiento", Trim(sMovNCR))
        DR = cmd.ExecuteReader

        TraerDatosGarantia = False

        If DR.HasRows Then
            ' If the join returns several rows, each one overwrites the controls, so the last row
            ' read is what is shown.
            Do While DR.Read

                ' Type "RE" maps to cboCausa value 0 and anything else to 1. This is the reverse
                ' of the mapping CmdAceptar_Click uses when saving.
                If UCase(Trim(DR.Item("TipoGarantia"))) = "RE" Then
                    Me.cboCausa.SelectedValue = 0
                Else
                    Me.cboCausa.SelectedValue = 1
                End If

                DpFecha.Value = CDate(DR.Item("Fecha"))

                txtMovimiento.Text = Trim(DR.Item("Movimiento"))
                txtFolio.Text = Trim(DR.Item("Folio"))
                txtSerie.Text = DR.Item("Serie").ToString.Trim
                TxtConcepto.Text = DR.Item("Concepto").ToString.Trim

                TxtCliente.Text = Trim(DR.Item("Id_Cliente"))
                TxtRfcCliente.Text = Trim(DR.Item("Rfc"))
                TxtNombreCliente.Text = Trim(DR.Item("NomFac"))

                TxtTotRenglones.Text = Trim(DR.Item("Renglones"))
                TxtTotArticulos.Text = Trim(DR.Item("Cantidad"))
                TxtTotSubTotal.Text = FormatNumber(DR.Item("SubTotal"), 2)
                TxtTotImpIva.Text = FormatNumber(DR.Item("impuestoart"), 2)
                txtTotDescuentos.Text = FormatNumber(DR.Item("Descuentoart"), 2)
                txtTotImporte.Text = FormatNumber(DR.Item("neto"), 2)

                dpFechaFactura.Value = CDate(DR.Item("FechaFact"))

                txtMovimientoFactura.Text = Trim(DR.Item("MovimientoFact"))
                txtFolioFactura.Text = Trim(DR.Item("FolioFact"))
                txtSerieFactura.Text = DR.Item("SerieFact").ToString.Trim
                TxtConceptoFactura.Text = DR.Item("ConceptoFact").ToString.Trim

                TxtTotRenglonesFact.Text = Trim(DR.Item("RenglonesFact"))
                TxtTotArticulosFact.Text = Trim(DR.Item("CantidadFact"))
                TxtTotSubTotalFact.Text = FormatNumber(DR.Item("SubtotalFact"), 2)
                TxtTotImpIvaFact.Text = FormatNumber(DR.Item("ImpuestoFact"), 2)
                txtTotDescuentosFact.Text = FormatNumber(DR.Item("DesctoFact"), 2)
                txtTotImporteFact.Text = FormatNumber(DR.Item("NetoFact"), 2)

            Loop
            TraerDatosGarantia = True
            iOpcEx1 = 1

            ' The detail grid is loaded after the loop because it takes the invoice movement from
            ' txtMovimientoFactura, which the loop has just filled.
            RellenaGridDetalle(sMovNCR, txtMovimientoFactura.Text.Trim, 1)

        End If

        DR.Close()
        DR = Nothing

        Exit Function
L0:
        If DR IsNot Nothing AndAlso Not DR.IsClosed Then DR.Close()
        DR = Nothing
        TraerDatosGarantia = False
        MsgBox(Err.Description, vbOKOnly, "Error ( TraerDatosGarantia )")
    End Function
    Private Sub CmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAceptar.Click

        ' The required-field checks run only in new or modify mode.
        If AccionNCRGarantias = evTipoAccionNCRGarantias.NuevaNCRGarantias Or AccionNCRGarantias = evTipoAccionNCRGarantias.NCRGarantias_Mod Then

            If TxtCliente.Text.Trim.Length <= 0 Then

                MsgBox("No es posible registrar una NCR por Garantia sin haber especificado el cliente, Verifica Codigo de Cliente Para Continuar", vbCritical, "Cliente Incorrecto para NCR por Garantia")
                TxtCliente.Focus()
                Exit Sub

            End If

            If Glb_Id_Empresa.Trim.Length <= 0 Then

                MsgBox("No es posible registrar una NCR por Garantia sin haber especificado la Empresa, Favor de Verificar", vbCritical, "Empresa Incorrecta")
                Exit Sub

            End If

            If TxtConcepto.Text.Trim.Length <= 0 Then

                MsgBox("El Campo Concepto es obligatorio", vbCritical, "Concepto Incorrecto")
                TxtConcepto.Focus()
                Exit Sub

            End If

            ' An empty text fails the first test before the numeric comparison with 0 is reached.
            ' A text of "0" also fails.
            If TxtTotArticulos.Text.Trim.Length <= 0 OrElse TxtTotArticulos.Text = 0 Then

                MsgBox("No es posible generar la NCR por Garantia si no ahi articulo ", vbCritical, "Articulos no encontrados")
                btnSelFactura.Focus()
                Exit Sub

            End If

        End If

        ' Tabla receives the procedure's result array. Index 0 is zero on success, and index 2
        ' then holds the new movement.
        Dim Tabla(4) As String, TipoGarantia As String

        ' cboCausa value 0 saves as "RE" and any other value as "NR".
        TipoGarantia = IIf(cboCausa.SelectedValue = 0, "RE", "NR")

        Select Case AccionNCRGarantias
            Case evTipoAccionNCRGarantias.NuevaNCRGarantias 'Nuevo

                ' Sends the detail table dtDetalleNCRGarantias, the linked invoice movement, the
                ' type, the concept and the date as text to the insert procedure.
                Tabla = CLI_SP_InsertaNCRGarantiaCaptura(dtDetalleNCRGarantias, txtMovimientoFactura.Text, TipoGarantia, TxtConcepto.Text, CStr(DpFecha.Value))

                If Val(Tabla(0)) = 0 Then
                    txtMovimiento.Text = Tabla(2)
                    MsgBox("La NCR por Garantia  " & Trim(txtMovimiento.Text) & "   Ha Sido Dado De Alta Correctamente", vbInformation, "Generacion de NCR por Garantia ")
                    Me.Cursor = Cursors.Default
                Else
                    MsgBox("La NCR por Garantia  no pudo registrarse Correctamente, verifique informacion e intente nuevamente ", vbInformation, "Generacion de NCR por Garantia ")

                    ' On failure the handler returns before the reset below, so the form stays in
                    ' edit mode with the data entered, ready for correction.
                    Exit Sub
                End If
                RellenaGrid()
        End Select

        ' Clearing the mode stops the client LostFocus handler from loading client data until a
        ' new action is chosen.
        AccionNCRGarantias = 0

        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        ResetTABS()
    End Sub

    Private Sub txtCliente_LostFocus(sender As Object, e As EventArgs) Handles TxtCliente.LostFocus

        ' Client data is loaded only when text was entered and the form is in new or modify mode,
        ' so viewing a document never reloads the client.
        If TxtCliente.Text.Trim.Length > 0 Then
            If AccionNCRGarantias = evTipoAccionNCRGarantias.NuevaNCRGarantias Or AccionNCRGarantias = evTipoAccionNCRGarantias.NCRGarantias_Mod Then
                CargaDatosCliente()
            End If
        End If


    End Sub

End Class
