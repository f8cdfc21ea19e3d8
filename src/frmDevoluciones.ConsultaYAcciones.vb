' Lists return documents in the grid and handles the form's actions on the selected row: new,
' modify, view and request cancellation. RellenaGrid runs the query that EstableceSql builds on
' the shared connection Glb_cnnServer and paints one grid row per record. The button handlers read
' the ColDevo cell of the current row into sMovimiento and set AccionDevoluciones to 1 for new, 2
' for modify, 3 for view and 4 for cancel. TraerDatosDevolucion loads the header of the return and
' of its linked invoice, then calls TraerListCFDIRelacionados, whose results can overwrite the
' invoice fields. Only after that does it call RellenaGridDetalle with the invoice movement left
' in the text box.
Imports System.Data.SqlClient
Partial Public Class frmDevoluciones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the whole grid from scratch on each call. It keeps a running count of rows in
    ''' Puntero, which ends up in the window title, so the title always matches what was read.
    ''' </summary>
    Public Sub RellenaGrid()
        ' Any failure, including a failed ExecuteReader, jumps to the handler at the end. The
        ' handler restores the cursor and shows the error text.
        On Error GoTo Derror_Al_Refrescar_Devoluciones
        Dim Sql As String = ""
        Dim Puntero As Integer = 0
        Dim sAuthAplicada As String

        Sql = EstableceSql()

        Dim cmdGrid As SqlCommand = New SqlCommand(Sql, Conexiones.Glb_cnnServer)
        Dim da As SqlDataReader

        ' The reader stays open on the shared connection until da.Close below. Other commands on
        ' Glb_cnnServer may not be able to run while it is open.
        da = cmdGrid.ExecuteReader()

        Puntero = 0

        Me.Cursor = Cursors.WaitCursor
        ' Clearing first means a query with no rows leaves an empty grid, and the count stays 0.
        Grid.Rows.Clear()
        Dim sUsuarioAutorizado As String = ""
        Dim sAccionAutorizada As String = ""
        Barra.Value = 0
        If da.HasRows Then
            While da.Read()
                Barra.Value = Puntero
                sAuthAplicada = Trim(da!Autorizado)
                sAccionAutorizada = Trim(da!Accion)

                ' Values are added by position, so this argument order must match the grid's
                ' column order exactly. Trim on a DBNull field raises an error and ends the
                ' refresh through the handler.
                Grid.Rows.Add(Trim(sAccionAutorizada), sAuthAplicada, Trim(CStr(da!id_sucursal)), Trim(da!Movimiento), Trim(da!Pedido_Mov), Trim(da!Estatus), Trim(da!cfdi_uuid), Trim(da!cfdi_canc_acuse), _
                              Format(da!Fecha, "dd/MM/yyyy"), Trim(da!Poliza), Trim(da!CPoliza),
                              Trim(da!Id_Cliente), Trim(da!NombreCliente), Trim(da!Concepto), Trim(da!Renglones), _
                             FormatNumber(da!cantidad, 2), FormatNumber(da!SubTotal, 2), FormatNumber(da!impuestoart, 2), _
                             FormatNumber(da!descuentoart, 2), FormatNumber(da!neto, 2), Trim(da!Moneda),
                             Trim(da!Tcambio), Trim(da!TipoDocto), Trim(da!TipoCredito), Format((da!Fum), "dd/MM/yyyy HH:mm:ss"), _
                             Trim(da!id_Usuario), Trim(da!RFC), Trim(da!c_ClaveCancelacion), Trim(da!UUID_RelCANC))
                ' Base row colour comes from Causa: 1 gives steel blue and anything else gives
                ' ivory. The status checks below can still override it.
                If da!Causa = 1 Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightSteelBlue
                Else
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Ivory
                End If
                ' Only the status cell is tinted for CAPTURA and NORMAL. CANCELADO and ELIMINADO
                ' recolour the whole row and replace the Causa colour.
                If Trim(da!Estatus).ToString.ToUpper = "CAPTURA" Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColEstatus").Style.BackColor = Color.LightGreen
                End If
                If Trim(da!Estatus).ToString.ToUpper = "NORMAL" Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColEstatus").Style.BackColor = Color.White
                End If
                If Trim(da!Estatus).ToString.ToUpper = "CANCELADO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Maroon
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                End If
                If Trim(da!Estatus).ToString.ToUpper = "ELIMINADO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Black
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Red
                End If
                'Para las devoluciones
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColDevo").Style.BackColor = Color.LightSeaGreen
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColDevo").Style.ForeColor = Color.White
                'para las facturas 
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColFact").Style.BackColor = Color.LightYellow
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColFact").Style.ForeColor = Color.DarkBlue
                Puntero = Puntero + 1
                ' Maximum is raised before Value so the new Value never exceeds it. For example,
                ' after the first row Maximum=1 and Value=1; on the next pass Value is reset to
                ' Puntero=1, then Maximum=2 and Value=2. The bar is therefore full after each row.
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
            End While
        End If
        Me.Cursor = Cursors.Default
        Me.Text = My.Application.Info.ProductName & " (" & CStr(Puntero) & ") " & "Documentos Encontrados "

        da.Close()
        da = Nothing


        Exit Sub
DError_Al_Refrescar_Devoluciones:
        Me.Cursor = Cursors.Default
        ' da is Nothing when the error came from ExecuteReader, so it is closed only if it was
        ' opened.
        If da IsNot Nothing Then da.Close()
        da = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
    End Sub

    Private Sub BtnExporta_a_Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExporta_a_Excel.Click
        ' The export only happens after a Yes answer. The cursor is set around the call so the
        ' user sees the wait.
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Me.Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSalir.Click
        ' Clears the form's fields before closing it.
        Call Reset()
        Me.Close()
    End Sub
    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        ' Mode 1 is set before the helpers run, in case they read AccionDevoluciones.
        AccionDevoluciones = 1

        Call DesActivaAcciones()
        Call ActivaOpciones()
        Call ActivaControles()

        ' Reset and ResetTABS run after the controls are enabled, so the new document starts with
        ' empty fields.
        Call Reset()
        Call ResetTABS()
        Me.DpFecha.Focus()
        Me.Text = My.Application.Info.ProductName & " ( Nuevo DOCUMENTO )"
    End Sub
    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click

        ' Guards against an empty grid, where CurrentCell would give no row to read.
        If Me.Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        AccionDevoluciones = 2
        ' The form is cleared before loading, so nothing from a previous document remains if the
        ' load fails.
        Call Reset()


        sMovimiento = CStr(Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells("ColDevo").Value.ToString)
        ' DameEstatusPedidoVenta returns an array whose element 1 holds the status. Only documents
        ' still in CAPTURA can be edited.
        Dim aEstatus() As String = DameEstatusPedidoVenta(sMovimiento)

        sEstatusDevolucion = aEstatus(1)
        If UCase(Trim(sEstatusDevolucion)) <> "CAPTURA" Then
            MsgBox("El Documento Seleccionado : " & Trim(sMovimiento) & " No Presenta un Estatus de Captura, no es Posible Modificarlo", MsgBoxStyle.Critical, "Estatus Incorrecto")
            Exit Sub
        End If

        ' A False result covers both "not found" and any error inside the load, since its error
        ' path also returns False.
        If TraerDatosDevolucion(sMovimiento) = True Then
            Call DesActivaAcciones()
            Call ActivaOpciones()
            Call ActivaControles()
            Call ResetTABS()

            Me.Text = My.Application.Info.ProductName & " ( Modificar Documento )"
        Else
            MsgBox("El Documento Seleccionado No Se Localizo, Refresca Datos e Intenta de Nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
            Exit Sub
        End If
    End Sub
    Private Sub cmdConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConsultar.Click
        ' Viewing does not check status, so documents in any state can be opened.
        If Me.Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        AccionDevoluciones = 3
        sMovimiento = CStr(Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells("ColDevo").Value.ToString)

        If TraerDatosDevolucion(sMovimiento) = True Then
            ' Unlike the modify path, this calls DesActivaControles, so the loaded fields are
            ' shown but not editable. Reset is not called here; TraerDatosDevolucion overwrites
            ' the fields it fills.
            Call DesActivaControles()
            Call ActivaOpciones()
            Call DesActivaAcciones()
            Call ResetTABS()

            Me.Text = My.Application.Info.ProductName & " ( Consultando DOCUMENTO )"
        Else
            MsgBox("El DOCUMENTO Seleccionado no se localizo, refresca los datos e intenta de nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
            Exit Sub
        End If
    End Sub
    Private Sub cmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        On Error GoTo Error_Fact
        AccionDevoluciones = 4
        ' The row index is taken from CurrentCell. If no cell is current, the error handler
        ' reports it instead of the iRow check.
        iRow = Me.Grid.CurrentCell.RowIndex


        If iRow < 0 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        sMovimiento = CStr(Me.Grid.Rows(iRow).Cells("ColDevo").Value)

        Dim aEstatus() As String = DameEstatusPedidoVenta(sMovimiento)

        ' An element 0 of "0" is read as "movement not found". Elements 1, 2, 4 and 5 are then
        ' copied into the shared status, type, authorisation and action variables.
        If aEstatus(0) = "0" Then
            MsgBox("No se ha podido localizado informacion para el movimiento : " & sMovimiento, MsgBoxStyle.Exclamation, "Error al verificar datos del Movimiento")
            Exit Sub
        End If
        sEstatusDevolucion = aEstatus(1)
        sTipoDocto = aEstatus(2)
        sAutorizado = aEstatus(4)
        sAccion = aEstatus(5)

        ' A pending CANCELAR request for the same movement in FACTURAS only stops the flow if the
        ' user answers No.
        If ExisteCliSolicitudAutorizacion(sMovimiento, "FACTURAS", "CANCELAR") = True Then
            If MsgBox("Ya existe una Solicitud de Cancelacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Solicitud de Autorizacion ") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' Nothing is cancelled here. The request dialog's default instance is filled from the
        ' selected row and shown modally, and it handles the request itself.
        My.Forms.FrmCliSolicitaCancelacion.txtTipoAutorizacion.Text = "CANCELAR"
        My.Forms.FrmCliSolicitaCancelacion.txtDocumento.Text = CStr(Me.Grid.Rows(iRow).Cells("ColTipoDocto").Value)
        My.Forms.FrmCliSolicitaCancelacion.txtId_Cliente.Text = CStr(Me.Grid.Rows(iRow).Cells("ColCliente").Value)
        My.Forms.FrmCliSolicitaCancelacion.TxtCliente.Text = CStr(Me.Grid.Rows(iRow).Cells("ColNombreCliente").Value)
        My.Forms.FrmCliSolicitaCancelacion.txt_Id_Sucursal.Text = CStr(Me.Grid.Rows(iRow).Cells("ColSucursal").Value)
        My.Forms.FrmCliSolicitaCancelacion.txtTotal.Text = CStr(Me.Grid.Rows(iRow).Cells("ColImporte").Value)
        My.Forms.FrmCliSolicitaCancelacion.txtTabla.Text = "FACTURAS"
        My.Forms.FrmCliSolicitaCancelacion.txtDeptoAutoriza.Text = "ALMACEN"
        My.Forms.FrmCliSolicitaCancelacion.txtMovimiento.Text = sMovimiento
        My.Forms.FrmCliSolicitaCancelacion.txtConcepto.Text = CStr(Me.Grid.Rows(iRow).Cells("ColConcepto").Value)
        ' The request timestamp is the local clock at the moment the dialog is filled.
        My.Forms.FrmCliSolicitaCancelacion.txtFechaSolicitud.Text = Format(Now, "dd/MM/yyyy HH:mm:ss")
        My.Forms.FrmCliSolicitaCancelacion.BackColor = Color.Maroon
        My.Forms.FrmCliSolicitaCancelacion.Opacity = 0.9
        My.Forms.FrmCliSolicitaCancelacion.ShowDialog()
        Exit Sub
Error_Fact:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Cancelar Documento )")
    End Sub

    ''' <summary>
    ''' Loads one return and its linked invoice into the form. It returns True only when the query
    ''' found rows. iOpcEx1 goes from 0 to 1 on success, so other code can tell whether a load
    ''' completed.
    ''' </summary>
    Public Function TraerDatosDevolucion(ByVal sMovDevolucion As String) As Boolean
        On Error GoTo ErrTrae
        iOpcEx1 = 0
        Dim bRes As Boolean

        Dim Sql As String = ""

        Sql += "   Select Dev.movimiento,  Dev.Serie, Dev.Folio, Dev.Fecha, Dev.id_sucursal, Dev.ID_Cliente ,"
        Sql += "  Dev.NomFac, Dev.rfc, Dev.concepto, Dev.moneda, Dev.tcambio, "
        Sql += "  Dev.Renglones, Dev.cantidad, Dev.Subtotal, Dev.impuestoart, Dev.Descuentoart, Dev.neto,Dev.Estatus,"
        ' The invoice is joined on Dev.cotizacion = Fact.movimiento within the same company and
        ' client. The left join plus COALESCE means a return with no invoice still loads, with
        ' empty text, zero totals and date 01/01/1999.
        Sql += "  coalesce(Fact.movimiento,'')as MovimientoFact,  coalesce(Fact.Serie,'')as SerieFact, coalesce(Fact.Folio,'')as FolioFact, "
        Sql += "  coalesce(Fact.Fecha,'01/01/1999')as FechaFact, coalesce(Fact.concepto,'')as ConceptoFact, "
        Sql += "  coalesce(Fact.Renglones,0) as RenglonesFact, coalesce(Fact.cantidad,0)as CantidadFact, coalesce(Fact.Subtotal,0)as SubtotalFact, coalesce(Fact.impuestoart,0) as ImpuestoFact, coalesce(Fact.Descuentoart,0)as DesctoFact, coalesce(Fact.neto,0)as NetoFact,coalesce(Fact.Estatus,'') as EstatusFact,"
        ' Refacturacion becomes the Causa value, defaulting to 0. It is assigned to cboCausa
        ' below.
        Sql += "  coalesce(dev.Refacturacion,0) causa "
        Sql += "  From  Facturas Dev "
        Sql += "  inner join Clientes C on Dev.id_Cliente = C.id_Cliente "
        Sql += "  left join Facturas Fact on  Fact.id_empresa=Dev.id_empresa and Dev.cotizacion=Fact.movimiento and Dev.id_cliente=Fact.id_cliente"

        Sql += " Where Dev.id_empresa = @IdEmpresa"
        Sql += " and Dev.movimiento = @Movimiento"

        Dim Cmm As New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        ' Both values are passed as parameters and trimmed, so surrounding spaces in the selected
        ' cell do not stop a match.
        Cmm.Parameters.AddWithValue("@IdEmpresa", Trim(Glb_Id_Empresa))
        Cmm.Parameters.AddWithValue("@Movimiento", Trim(sMovDevolucion))
        Dim Rs As SqlClient.SqlDataReader
        Rs = Cmm.ExecuteReader()
        bRes = False

        If Rs.HasRows Then
            ' If several rows come back, for example more than one matching invoice, each pass
            ' overwrites the fields and the last row wins.
            While Rs.Read()

                Me.cboCausa.SelectedValue = Rs!Causa
                Me.DpFecha.Value = Rs!Fecha
                Me.txtMovimiento.Text = Trim(Rs!Movimiento)


                Me.txtFolio.Text = Trim(Rs!Folio)
                Me.txtSerie.Text = Rs!Serie.ToString.Trim
                Me.TxtConcepto.Text = Rs!Concepto.ToString.Trim

                Me.TxtCliente.Text = Trim(Rs!Id_Cliente)
                Me.TxtRfcCliente.Text = Trim(Rs!RFC)
                Me.TxtNombreCliente.Text = Trim(Rs!NomFac)

                Me.TxtTotRenglones.Text = Trim(Rs!Renglones)
                Me.TxtTotArticulos.Text = Trim(Rs!Cantidad)

                Me.TxtTotSubTotal.Text = FormatNumber((Rs!SubTotal), 2)
                Me.TxtTotImpIva.Text = FormatNumber((Rs!impuestoart), 2)
                Me.txtTotDescuentos.Text = FormatNumber((Rs!descuentoart), 2)
                Me.txtTotImporte.Text = FormatNumber((Rs!neto), 2)

                'Facturas


                Me.txtMovimientoFactura.Text = Trim(Rs!MovimientoFact)

                Me.txtFolioFactura.Text = Trim(Rs!FolioFact)
                Me.txtSerieFactura.Text = Rs!SerieFact.ToString.Trim
                Me.TxtConceptoFactura.Text = Rs!ConceptoFact.ToString.Trim

                Me.TxtTotRenglonesFact.Text = Trim(Rs!RenglonesFact)
                Me.TxtTotArticulosFact.Text = Trim(Rs!CantidadFact)

                Me.TxtTotSubTotalFact.Text = FormatNumber((Rs!SubTotalFact), 2)
                Me.TxtTotImpIvaFact.Text = FormatNumber((Rs!ImpuestoFact), 2)
                Me.txtTotDescuentosFact.Text = FormatNumber((Rs!DesctoFact), 2)
                Me.txtTotImporteFact.Text = FormatNumber((Rs!NetoFact), 2)


                ' The key passed is the movement text joined directly to the client id, with no
                ' separator. For example, movement "D10" and client "C5" give "D10C5". This call
                ' can replace or clear the invoice movement, serie and folio just set above.
                Call TraerListCFDIRelacionados(Trim(Me.txtMovimiento.Text) & Trim(Me.TxtCliente.Text))


            End While
            bRes = True
            iOpcEx1 = 1
            ' The detail grid is filled with whatever invoice movement is left in the text box
            ' after the CFDI lookup, so this call must come after TraerListCFDIRelacionados.
            Call RellenaGridDetalle(sMovDevolucion, Me.txtMovimientoFactura.Text.Trim, 1)

        End If
        Rs.Close()
        Rs = Nothing

        Return bRes

ErrTrae:
        ' Closes the reader only if it was opened before the error, then reports the failure as
        ' False.
        If Rs IsNot Nothing Then Rs.Close()
        Rs = Nothing
        TraerDatosDevolucion = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerDatosDevolucion )")
    End Function


    ''' <summary>
    ''' Replaces the invoice fields with the related CFDI recorded for the given document key. The
    ''' key is the Cve_Documento built by the caller.
    ''' </summary>
    Public Sub TraerListCFDIRelacionados(ByVal Movimiento As String)

        On Error GoTo Error_al_RefrescarPedido

        Dim sSql As String = ""
        sSql = "  Select R.Cve_Documento,R.Cve_Documento_Rel,R.UUID_Rel , Coalesce(C.SerieFiscal,'') as Serie,C.Numero as Folio"
        sSql = sSql & " FROM Cli_CFDI_Relacionados  R Inner join CLI_EdoCta C on R.Cve_Documento_Rel= C.Cve_Documento "
        sSql = sSql & " Where C.Id_Empresa = @IdEmpresa"
        sSql = sSql & " And R.Cve_Documento = @Movimiento"

        Dim cmdLista As New SqlCommand(sSql, Glb_cnnServer)
        ' If() substitutes an empty string when the value is Nothing, so the parameter always has
        ' a value.
        cmdLista.Parameters.AddWithValue("@IdEmpresa", If(Glb_Id_Empresa, ""))
        cmdLista.Parameters.AddWithValue("@Movimiento", If(Movimiento, ""))
        Dim dr As SqlDataReader

        dr = cmdLista.ExecuteReader()

        ' dtRelCfdi is only emptied here. This method does not add rows to it.
        dtRelCfdi.Rows.Clear()

        If dr.HasRows Then
            ' With several related documents, the last one read is the one left in the fields.
            While dr.Read()
                Me.txtMovimientoFactura.Text = Trim(dr!Cve_Documento_Rel)
                Me.txtUUIDFact.Text = Trim(dr!UUID_Rel)
                Me.txtSerieFactura.Text = dr!Serie
                Me.txtFolioFactura.Text = dr!Folio
            End While
        Else
            ' With no relation, these four fields are blanked. This erases the invoice movement,
            ' serie and folio loaded earlier by TraerDatosDevolucion.
            Me.txtMovimientoFactura.Text = ""
            Me.txtUUIDFact.Text = ""
            Me.txtSerieFactura.Text = ""
            Me.txtFolioFactura.Text = ""
        End If

        dr.Close()
        dr = Nothing

        Exit Sub
Error_al_RefrescarPedido:
        Me.Cursor = Cursors.Default
        If dr IsNot Nothing Then dr.Close()
        dr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerListCFDIRelacionados )")
    End Sub

End Class
