' Manages a sales-return form: it shows the detail lines of a return next to the invoice it comes
' from, and it stamps, cancels, exports and authorizes the return selected in the main grid. Most
' handlers read the current row of Grid, get the document's state from DameEstatusPedidoVenta or
' from the grid cells, and call database or fiscal routines. Most of them then call RellenaGrid,
' so the list shows the new state. Detail lines are loaded into the shared table
' dtDetalleDevolucion, which is bound to GridArti. Fiscal cancellation data is passed through
' form- or module-level Glb_ variables, which keep their values after each handler ends.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports PuppeteerSharp
Imports System.ComponentModel
Imports Newtonsoft.Json
Imports System.Net.Mail
Imports torreVio.TPTSCorreo
Imports CrystalDecisions.Shared
Imports Azure.Storage.Blobs
Imports System.Web
Partial Public Class frmDevoluciones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills dtDetalleDevolucion and GridArti with the lines of a movement and sets the form title
    ''' to the line count. With iOpc = 1, each line of the return Movimiento is shown next to the
    ''' totals that the invoice MovimientoFact has for the same article. With any other value, the
    ''' invoice lines are shown alone, with their quantity and amounts in both the current and the
    ''' Fact columns.
    ''' </summary>
    Public Sub RellenaGridDetalle(ByVal Movimiento As String, ByVal MovimientoFact As String, ByVal iOpc As Integer)
        On Error GoTo MError
        Dim sSQL As String
        ' Return-versus-invoice query: both movements are read from facturasdet. The catalogue
        ' codes come from the return line, and NULL codes are turned into empty strings or 0 so
        ' the grid cells never receive DBNull for them.
        If iOpc = 1 Then
            sSQL = " Select DEV.*,COALESCE(d.articulo,'') as ArticuloFact,COALESCE(d.cantidad,0) as CantFact,COALESCE(d.importe,0) as ImporteFact,"
            sSQL = sSQL + " COALESCE(d.impuesto,0) as impuestofact ,COALESCE(d.descuento,0) as dsctofact,COALESCE(d.subtotal,0) as subtotalfact,"
            sSQL = sSQL + " coalesce(Dev.c_ClaveUnidad,'') as c_ClaveUnidad,"
            sSQL = sSQL + " coalesce(Dev.c_ClaveProdServ,'') as c_ClaveProdServ,"
            sSQL = sSQL + " coalesce(Dev.c_Impuesto,'') as c_Impuesto,"
            sSQL = sSQL + " coalesce(Dev.c_TipoFactor,'') as c_TipoFactor,"
            sSQL = sSQL + " coalesce(Dev.c_Tasa,0) as c_Tasa"
            ' The DEV subquery holds the return's own lines, one row per renglon of @Movimiento.
            sSQL = sSQL + " From (Select "
            sSQL = sSQL + " f.articulo, f.concepto, f.renglon,f.cantidad, f.unidadvta, f.precioventa, f.importe,f.iva,f.porcdscto, "
            sSQL = sSQL + " f.impuesto, f.descuento as dscto,f.subtotal,"
            sSQL = sSQL + " coalesce(f.c_ClaveUnidad,'') as c_ClaveUnidad,"
            sSQL = sSQL + " coalesce(f.c_ClaveProdServ,'') as c_ClaveProdServ,"
            sSQL = sSQL + " coalesce(f.c_Impuesto,'') as c_Impuesto,"
            sSQL = sSQL + " coalesce(f.c_TipoFactor,'') as c_TipoFactor,"
            sSQL = sSQL + " coalesce(f.c_Tasa,0) as c_Tasa"
            sSQL = sSQL + " from facturasdet F"
            sSQL = sSQL + " WHERE f.movimiento =@Movimiento) DEV"
            ' The join is on article only. The invoice lines of each article are summed first, so
            ' each return line yields one row. An article missing from the invoice keeps its Fact
            ' columns at zero or empty through the COALESCE calls.
            sSQL = sSQL + " left join (select articulo, sum(cantidad) as cantidad, sum(importe) as importe, sum(impuesto) as impuesto,"
            sSQL = sSQL + " sum(descuento) as descuento, sum(subtotal) as subtotal from facturasdet"
            sSQL = sSQL + " where movimiento=@MovimientoFact group by articulo) D on D.articulo =DEV.articulo "
        Else
            ' Invoice-only query: each value is aliased twice, for example cantidad and CantFact,
            ' so the same reading loop below can fill both column sets from one row.
            sSQL = " Select "
            sSQL = sSQL + " f.articulo,f.renglon, f.concepto, f.cantidad as CantFact,f.cantidad, f.unidadvta, f.precioventa, f.importe,f.importe as importefact,"
            sSQL = sSQL + " f.iva,f.impuesto,f.impuesto as impuestofact, f.porcdscto,f.descuento as dscto,f.descuento as dsctofact,f.subtotal,f.subtotal as subtotalfact,"
            sSQL = sSQL + " coalesce(F.c_ClaveUnidad,'') as c_ClaveUnidad,"
            sSQL = sSQL + " coalesce(F.c_ClaveProdServ,'') as c_ClaveProdServ,"
            sSQL = sSQL + " coalesce(F.c_Impuesto,'') as c_Impuesto,"
            sSQL = sSQL + " coalesce(F.c_TipoFactor,'') as c_TipoFactor,"
            sSQL = sSQL + " coalesce(F.c_Tasa,0) as c_Tasa"
            sSQL = sSQL + " from facturasdet F "
            sSQL = sSQL + " WHERE f.movimiento = @MovimientoFact"
        End If

        Dim CmdTmp As SqlCommand
        Dim dtTemp As SqlDataReader
        Dim iidx As Integer

        ' Runs on the shared Glb_cnnServer connection, which must already be open; the reader is
        ' closed at the end and in the error handler.
        CmdTmp = New SqlCommand(sSQL, Glb_cnnServer)
        ' @Movimiento appears only in the first query, so it is bound only for iOpc = 1;
        ' @MovimientoFact is used by both queries.
        If iOpc = 1 Then
            CmdTmp.Parameters.AddWithValue("@Movimiento", Movimiento.Trim)
        End If
        CmdTmp.Parameters.AddWithValue("@MovimientoFact", MovimientoFact.Trim)
        dtTemp = CmdTmp.ExecuteReader

        iidx = 0

        Me.Cursor = Cursors.WaitCursor

        ' Clearing first means each call replaces the grid contents instead of adding to the rows
        ' of the previous movement.
        dtDetalleDevolucion.Rows.Clear()

        If dtTemp.HasRows = True Then
            Do While dtTemp.Read()
                RowTemDetalle = dtDetalleDevolucion.NewRow

                ' Column names differ between the reader and the table, so the mapping is
                ' explicit: reader importe goes to importeDevo and precioventa goes to preciovta.
                ' articulo and renglon pass through Trim.
                RowTemDetalle("articulo") = Trim(dtTemp.Item("articulo"))
                RowTemDetalle("renglon") = Trim(dtTemp.Item("renglon"))
                RowTemDetalle("Descripcion") = dtTemp.Item("concepto").ToString().Trim()
                RowTemDetalle("CantFact") = dtTemp.Item("CantFact")
                RowTemDetalle("cantidad") = dtTemp.Item("cantidad")
                RowTemDetalle("unidadvta") = dtTemp.Item("unidadvta")
                RowTemDetalle("preciovta") = dtTemp.Item("precioventa")
                RowTemDetalle("iva") = dtTemp.Item("iva")
                RowTemDetalle("Porcdscto") = dtTemp.Item("porcdscto")
                RowTemDetalle("impuesto") = dtTemp.Item("impuesto")
                RowTemDetalle("impuestofact") = dtTemp.Item("impuestofact")
                RowTemDetalle("importeFact") = dtTemp.Item("importeFact")
                RowTemDetalle("importeDevo") = dtTemp.Item("importe")
                RowTemDetalle("dsctoFact") = dtTemp.Item("dsctoFact")
                RowTemDetalle("dscto") = dtTemp.Item("dscto")
                RowTemDetalle("subtotal") = dtTemp.Item("subtotal")
                RowTemDetalle("subtotalfact") = dtTemp.Item("subtotalfact")
                ' The two trimmed arguments are written on every row, so each detail line carries
                ' both movement numbers. In the invoice-only case, MovimientoDevo still holds
                ' whatever Movimiento was passed.
                RowTemDetalle("MovimientoFact") = MovimientoFact.Trim
                RowTemDetalle("MovimientoDevo") = Movimiento.Trim
                RowTemDetalle("c_ClaveUnidad") = dtTemp.Item("c_ClaveUnidad")
                RowTemDetalle("c_ClaveProdServ") = dtTemp.Item("c_ClaveProdServ")
                RowTemDetalle("c_Impuesto") = dtTemp.Item("c_Impuesto")
                RowTemDetalle("c_TipoFactor") = dtTemp.Item("c_TipoFactor")
                RowTemDetalle("c_Tasa") = dtTemp.Item("c_Tasa")
                dtDetalleDevolucion.Rows.Add(RowTemDetalle)
            Loop
        End If
        Me.Cursor = Cursors.Default

        GridArti.DataSource = dtDetalleDevolucion

        iidx = dtDetalleDevolucion.Rows.Count

        ' The progress bar is set to full once loading ends. The title shows the count, for
        ' example three rows give ProductName followed by " (3) Renglones ".
        Me.Barra.Value = Me.Barra.Maximum
        Me.Text = My.Application.Info.ProductName + " (" + CStr(iidx) + ") Renglones "

        dtTemp.Close()
        dtTemp = Nothing

        Exit Sub
' Any runtime error in the method lands here: it restores the cursor, closes the reader if it was
' opened, and reports the message. The grid keeps whatever rows were added before the error.
MError:
        Me.Cursor = Cursors.Default
        If dtTemp IsNot Nothing Then dtTemp.Close()
        dtTemp = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGridDetalle )")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Rebuilds the text file for the fiscal provider for the selected return.
    ''' SP_GeneraCadenaDevolucionTXTPAC builds the content and SP_GeneraTXTPAC writes it, using the
    ''' movement number.
    ''' </summary>
    Private Sub cmdRegenerarTXT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRegenerarTXT.Click
        Dim rowIndex As Integer
        Dim sMov As String
        Dim sTxtFile As String

        If Grid.CurrentRow Is Nothing Then Exit Sub
        rowIndex = Grid.CurrentRow.Index
        If rowIndex >= 0 Then
            sMov = Grid.Rows(rowIndex).Cells("ColDevo").Value

            ' Only rows whose document type is DEVOLUCION, compared after trimming and
            ' upper-casing, are processed; other rows are silently ignored.
            If CStr(Grid.Rows(rowIndex).Cells("ColTipoDocto").Value).Trim.ToUpper = "DEVOLUCION" Then
                sTxtFile = SP_GeneraCadenaDevolucionTXTPAC(sMov)
                ' An empty or blank string from the procedure stops the process before
                ' SP_GeneraTXTPAC is called, so no empty file is written.
                If sTxtFile.Trim.Length > 0 Then
                    If SP_GeneraTXTPAC(sTxtFile, sMov) = False Then
                        MsgBox("Error al intentar generar el archivo para PAC txt", MsgBoxStyle.Information, "Error SP_GeneraTXTPAC")
                    End If
                Else
                    MsgBox("La cadena  del archivo txt no regreso ningun valor, imposible generar archivo para timbrar documento ,verifique SP", MsgBoxStyle.Information, "Cadena vacia SP_Genera_TXT_Devolucion")
                    Exit Sub
                End If


            End If
        End If
    End Sub
    ''' <summary>
    ''' This box and chk_Dev_SinAcuse exclude each other, and the date range is disabled while
    ''' either is checked. Unchecking the other box raises its own handler. That handler sees this
    ''' box checked, so it leaves the date pickers disabled.
    ''' </summary>
    Private Sub chkDevPendTimbrar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDevPendTimbrar.CheckedChanged
        If chkDevPendTimbrar.Checked Then
            chk_Dev_SinAcuse.Checked = False
            DpFechaIni.Enabled = False
            DpFechaFin.Enabled = False

        Else
            ' The date pickers come back only when both boxes are unchecked.
            If Not chk_Dev_SinAcuse.Checked Then
                DpFechaIni.Enabled = True
                DpFechaFin.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of chkDevPendTimbrar_CheckedChanged with the roles of the two boxes swapped.
    ''' </summary>
    Private Sub chk_Dev_SinAcuse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Dev_SinAcuse.CheckedChanged
        If chk_Dev_SinAcuse.Checked Then
            chkDevPendTimbrar.Checked = False
            DpFechaIni.Enabled = False
            DpFechaFin.Enabled = False
        Else
            If Not chkDevPendTimbrar.Checked Then
                DpFechaIni.Enabled = True
                DpFechaFin.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stamps the selected return by calling GeneraXML_Factura_v40 with its movement and client,
    ''' then reloads the grid so the row shows the result.
    ''' </summary>
    Private Sub btnTimbrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimbrar.Click
        If Grid.Rows.Count > 0 Then
            Dim rowIndex As Integer
            Dim sMovimiento As String
            Dim sCliente As String
            Dim sCFDI_Timbro As String

            sCFDI_Timbro = ""
            rowIndex = Grid.CurrentRow.Index

            If rowIndex >= 0 Then
                sMovimiento = Grid.Rows(rowIndex).Cells("ColDevo").Value.ToString.Trim
                sCliente = Grid.Rows(rowIndex).Cells("ColCliente").Value.ToString.Trim
                sCFDI_Timbro = Grid.Rows(rowIndex).Cells("ColUUID").Value.ToString.Trim
                ' Only rows whose status is exactly ACTUALIZAD after trimming and upper-casing can
                ' be stamped; any other status stops the process here.
                If UCase(Trim(Grid.Rows(rowIndex).Cells("ColEstatus").Value.ToString.Trim)) <> "ACTUALIZAD" Then
                    MsgBox("El documento seleccionado no tiene un estatus ACTUALIZAD, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                    Exit Sub
                End If
                ' A non-blank UUID in ColUUID means the document already has a stamp, so it is not
                ' sent again.
                If sCFDI_Timbro.TrimEnd.Trim.Length > 0 Then
                    MsgBox("El documento seleccionado ya ha sido timbrado anteriormente, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                    Exit Sub
                End If


                GeneraXML_Factura_v40(sMovimiento.Trim, sCliente.Trim, False)

                RellenaGrid()


            End If

        End If
    End Sub

    ''' <summary>
    ''' Starts the fiscal cancellation of a stamped return. The selected row supplies the movement,
    ''' the UUID, the existing cancellation receipt and the cancellation data, and
    ''' CancelacionFiscalV4 is called only when every check below passes.
    ''' </summary>
    Private Sub btnCancelaTimbre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelaTimbre.Click

        If Grid.Rows.Count > 0 Then
            Dim rowIndex As Integer
            Dim sMovimiento As String
            Dim sCliente As String
            Dim sCFDI_Timbro As String
            Dim sEstatus As String
            Dim sTipoDocto As String
            Dim sCFDI_Cancel As String
            Dim arr(2) As String

            sCFDI_Timbro = ""
            sCFDI_Cancel = ""

            rowIndex = Grid.CurrentRow.Index

            If rowIndex >= 0 Then
                sMovimiento = Grid.Rows(rowIndex).Cells("ColDevo").Value.ToString.Trim
                sCliente = Grid.Rows(rowIndex).Cells("ColCliente").Value.ToString.Trim
                sCFDI_Timbro = Grid.Rows(rowIndex).Cells("ColUUID").Value.ToString.Trim
                sCFDI_Cancel = Grid.Rows(rowIndex).Cells("ColAcuseCANC").Value.ToString.Trim

                ' These Glb_ values are set from the row before any check runs, and they are not
                ' local. They keep these values even when the handler exits early. Glb_Tipo_Cfdi
                ' is always set to "E" here.
                Glb_Rfc_R_Cfdi = Grid.Rows(rowIndex).Cells("ColRFC").Value.ToString.Trim
                Glb_Total_Cfdi = CType(Grid.Rows(rowIndex).Cells("ColImporte").Value.ToString.Trim, Double)
                Glb_cMotivoCANC_CFDI = Grid.Rows(rowIndex).Cells("ColcMotivoCANC").Value.ToString.Trim
                Glb_Tipo_Cfdi = "E"

                ' The returned array replaces arr: index 1 is the internal status and index 2 is
                ' the document type.
                arr = DameEstatusPedidoVenta(sMovimiento)
                sEstatus = arr(1)
                sTipoDocto = arr(2)


                ' A fiscal cancellation is tried only when the internal status is already
                ' CANCELADO; for any other status nothing happens except the grid refresh below.
                If UCase(Trim(sEstatus)) = "CANCELADO" Then
                    If sCFDI_Timbro.TrimEnd.Trim.Length > 0 Then
                        If Len(Trim(Glb_cMotivoCANC_CFDI)) <= 0 Then
                            MsgBox("El Motivo de Cancelacion no es valido", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                            Exit Sub
                        End If

                        ' Motive "01" also needs the UUID of the replacing document, taken from
                        ' ColUUID_RelCANC. Any other non-empty motive clears Glb_UUID_Rel_CFDI, so
                        ' a value left from an earlier row is not reused.
                        If Glb_cMotivoCANC_CFDI = "01" Then
                            Glb_UUID_Rel_CFDI = Grid.Rows(rowIndex).Cells("ColUUID_RelCANC").Value.ToString.Trim
                            If Len(Trim(Glb_UUID_Rel_CFDI)) <= 0 Then
                                MsgBox("El UUID Relacionado del nuevo CFDI no es Valido para el motivo de Cancelacion 01 Comprobante Emitido con Errores con Relacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                                Exit Sub
                            End If
                        Else
                            Glb_UUID_Rel_CFDI = ""
                        End If

                        ' A non-blank cancellation receipt in ColAcuseCANC means the cancellation
                        ' was already done, so the call is skipped.
                        If sCFDI_Cancel.TrimEnd.Trim.Length > 0 Then
                            MsgBox("El documento seleccionado ya tiene una cancelacion fiscal, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                        Else
                            CancelacionFiscalV4(False, sMovimiento.Trim, sCFDI_Timbro)

                        End If

                    Else
                        MsgBox("El documento seleccionado no tiene timbre fiscal, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                    End If
                End If

                ' The refresh runs whenever a row was selected, whatever the outcome above, unless
                ' one of the checks exited early.
                RellenaGrid()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Saves the stored XML of the selected return to disk. The name passed to DescargarXML is the
    ''' trimmed movement followed by the trimmed client, for example D100 and C5 give D100C5, saved
    ''' by default as D100C5.xml.
    ''' </summary>
    Private Sub BtnXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnXML.Click
        Dim rowIndex As Integer
        Dim sMovimiento As String
        Dim sCliente As String
        Dim sArchivo As String
        If Grid.CurrentRow Is Nothing Then Exit Sub
        rowIndex = Grid.CurrentRow.Index
        If rowIndex >= 0 Then
            sMovimiento = Grid.Rows(rowIndex).Cells("ColDevo").Value
            sCliente = Grid.Rows(rowIndex).Cells("ColCliente").Value
            sArchivo = sMovimiento.Trim + sCliente.Trim
            Dim sXML As String = DescargarXML(sArchivo.Trim)
            ' An empty result from DescargarXML shows no dialog and writes nothing.
            If Len(sXML) > 0 Then
                With SaveFileDialog1
                    .Reset()
                    .Filter = "Ficheros de texto (*.xml)|*.xml"
                    .FileName = sArchivo.Trim + ".xml"
                    If .ShowDialog() = DialogResult.OK Then
                        ' WriteAllText is called in append mode, so an existing file is deleted
                        ' first. The saved file then holds only this XML instead of the old
                        ' content followed by the new.
                        If My.Computer.FileSystem.FileExists(.FileName) Then
                            My.Computer.FileSystem.DeleteFile(.FileName)
                            My.Computer.FileSystem.WriteAllText(.FileName, sXML, True)
                        Else
                            My.Computer.FileSystem.WriteAllText(.FileName, sXML, True)
                        End If
                    End If
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Makes sure at least one of the two document-type boxes stays checked: unchecking
    ''' chkDevolucionRefact forces chkPorDevolucion on.
    ''' </summary>
    Private Sub chkDevolucionRefact_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDevolucionRefact.CheckedChanged
        If chkDevolucionRefact.Checked = False Then
            chkPorDevolucion.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' If the user unchecks chkPorDevolucion while chkDevolucionRefact is off, it is checked again.
    ''' The second CheckedChanged finds it checked and changes nothing, so the handler does not
    ''' loop.
    ''' </summary>
    Private Sub chkPorDevolucion_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPorDevolucion.CheckedChanged
        If chkDevolucionRefact.Checked = False Then
            chkPorDevolucion.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the client picker as a modal dialog and copies the picked id and name from the shared
    ''' Glb_ variables. On Error Resume Next lets the text boxes be filled even if a step fails.
    ''' </summary>
    Private Sub BtnBuscaClienteConsulta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscaClienteConsulta.Click
        On Error Resume Next

        frmSelCliente.ShowDialog()

        TxtClienteConsulta.Text = Glb_IdCliente
        TxtNombreClienteConsulta.Text = Glb_NombreCliente
        cmdRefrescar.Focus()

    End Sub

    ''' <summary>
    ''' Handles clicks on the authorization, action and two journal-entry columns of the main grid;
    ''' clicks on other columns or on the header row do nothing.
    ''' </summary>
    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        Dim sMovimiento, sPoliza, sCPoliza, sEstatus, sTipoDocto As String
        Dim sCancelado, sEstatusAutorizacion As String
        Dim iRow As Integer

        Dim arr(6) As String

        sCancelado = ""
        sEstatusAutorizacion = ""

        On Error GoTo MError


        iRow = e.RowIndex

        If iRow >= 0 Then
            ' Status is read fresh from the database with DameEstatusPedidoVenta, not from the
            ' grid. Beyond the indices in the existing comment, index 4 holds a flag (PEND or SI)
            ' and index 5 holds the pending authorization type (ACTUALIZAR or CANCELAR).
            If (Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLAUTORIZADO") Or
               (Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA") Or
               (Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLCPOLIZA") Or
               (Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLACCION") Then
                sMovimiento = Grid.Rows(iRow).Cells("ColDevo").Value

                'Devuelve 0=Error 1=Estatus 2=TipoDocumento 3=NumeroDocumento                  
                arr = DameEstatusPedidoVenta(sMovimiento)

                ' "0" in index 0 means the movement was not found, and the click is abandoned.
                If arr(0) = "0" Then
                    MsgBox("No se ha podido localizado informacion para la cotizacion : " & sMovimiento, MsgBoxStyle.Exclamation, "Error al verificar datos de cotizacion")
                    Exit Sub
                End If

                ' sEstatusDevolucion is not declared in this method, so each click overwrites a
                ' value that is shared beyond this handler.
                sEstatusDevolucion = arr(1)
                sTipoDocto = arr(2)

                sCancelado = arr(4)
                'Validar estatus de la Autorizacion
                sEstatusAutorizacion = arr(5)



                ' A request for authorization can be sent only while the update is pending
                ' approval, meaning the type is ACTUALIZAR, the status is CAPTURA and the flag is
                ' PEND.
                If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLAUTORIZADO" Then
                    If sEstatusAutorizacion = "ACTUALIZAR" Then
                        If UCase(Trim(sEstatusDevolucion)) = "CAPTURA" And
                           UCase(Trim(sCancelado)) = "PEND" Then
                            'Se le envia mensaje al usuario para que pregunte si desea enviar solicitud de autorizacion, ya que la informacion no es valida
                            If ExisteCliSolicitudAutorizacion(sMovimiento, "FACTURAS", "ACTUALIZAR") Then
                                If MsgBox("Ya existe una Solicitud de Autorizacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Solicitud de Autorizacion ") = MsgBoxResult.No Then
                                    Exit Sub
                                End If
                            End If

                            ' The request form is filled from the grid row with the fixed table
                            ' FACTURAS and department ALMACEN, then shown modally. The type of
                            ' authorization is the upper-cased value from index 5.
                            frmCliSolicitaAutorizacion.txtTipoAutorizacion.Text = UCase(Trim(sEstatusAutorizacion))
                            frmCliSolicitaAutorizacion.txtDocumento.Text = Grid.Rows(iRow).Cells("ColTipoDocto").Value
                            frmCliSolicitaAutorizacion.txtId_Cliente.Text = Grid.Rows(iRow).Cells("ColCliente").Value
                            frmCliSolicitaAutorizacion.TxtCliente.Text = Grid.Rows(iRow).Cells("ColNombreCliente").Value
                            frmCliSolicitaAutorizacion.txt_Id_Sucursal.Text = Grid.Rows(iRow).Cells("ColSucursal").Value
                            frmCliSolicitaAutorizacion.txtTotal.Text = Grid.Rows(iRow).Cells("ColImporte").Value
                            frmCliSolicitaAutorizacion.txtTabla.Text = "FACTURAS"
                            frmCliSolicitaAutorizacion.txtDeptoAutoriza.Text = "ALMACEN"
                            frmCliSolicitaAutorizacion.txtMovimiento.Text = sMovimiento
                            frmCliSolicitaAutorizacion.txtConcepto.Text = Grid.Rows(iRow).Cells("ColConcepto").Value
                            ' The request time is the local clock, formatted day first with
                            ' 24-hour time, for example 05/03/2024 14:07:09.
                            frmCliSolicitaAutorizacion.txtFechaSolicitud.Text = Format(System.DateTime.Now, "dd/MM/yyyy HH:mm:ss")
                            frmCliSolicitaAutorizacion.Opacity = 0.9
                            frmCliSolicitaAutorizacion.ShowDialog()

                        End If
                    End If
                End If

                ' The action column runs an approved operation: an approved update (ACTUALIZAR
                ' with flag SI) or an approved cancellation (CANCELAR with flag SI).
                If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLACCION" Then
                    If sEstatusAutorizacion = "ACTUALIZAR" Then
                        ' The update branch needs the flag to be exactly SI after trimming; the
                        ' cancellation branch below also upper-cases it, so si is accepted there.
                        If sEstatusDevolucion.Trim.ToUpper = "CAPTURA" And sCancelado.ToString.Trim = "SI" Then
                            If MsgBox("¿Deseas Actualizar la Devolucion " & sMovimiento & "? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Actualizar Devolucion ") = MsgBoxResult.Yes Then

                                Dim arrDatosTimbre(2) As String

                                ' Success is a first returned element whose Val is 0. Val also
                                ' yields 0 for text that does not start with a number, so such a
                                ' result counts as success too.
                                If Val(CLI_SP_GeneraDevolucionAutorizada(sMovimiento)(0)) = 0 Then
                                    MsgBox("Se Actualizo la Devolucion " & sMovimiento & " Correctamente", MsgBoxStyle.Information, "Actualizacion de Devolucion")
                                    RellenaGrid()
                                Else
                                    MsgBox("La Devolucion no pudo Actualizarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "Actualizacion de Devolucion")
                                End If


                            End If
                        End If

                    ElseIf sEstatusAutorizacion = "CANCELAR" Then
                        If UCase(Trim(sCancelado)) = "SI" Then
                            If MsgBox("Deseas Cancelar  el Documento : " + Trim(sMovimiento) + " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.Yes Then
                                If sTipoDocto.Trim.ToUpper = "DEVOLUCION" Then
                                    ' Only returns that are neither CANCELADO nor ELIMINADO are
                                    ' cancelled. An already cancelled return gets its own message,
                                    ' and every other blocked status gets the generic one.
                                    If sEstatusDevolucion.Trim.ToUpper <> "CANCELADO" And sEstatusDevolucion.Trim.ToUpper <> "ELIMINADO" Then
                                        Dim sMotivo As String
                                        sMotivo = InputBox("Razon de Cancelacion:", "Cancelar Devolucion : " + sMovimiento.Trim, "")
                                        ' The reason must have 1 to 200 characters after trimming.
                                        ' Cancelling the InputBox gives an empty string and so
                                        ' aborts the operation.
                                        If sMotivo.Trim.Length = 0 Then
                                            MsgBox("La operacion solicitada ha sido cancelada ", MsgBoxStyle.Information, "Cancelacion de Movimiento")
                                            Exit Sub
                                        ElseIf sMotivo.Trim.Length > 200 Then
                                            MsgBox("La Razon de cancelacion  es demasiado extensa, intente nuevamente ", MsgBoxStyle.Information, "Cancelacion de Movimiento")
                                            Exit Sub
                                        End If


                                        ' The grid is refreshed only when
                                        ' CLI_SP_CancelarDevolucion reports success; a False
                                        ' result shows no message here.
                                        If CLI_SP_CancelarDevolucion(sMovimiento.Trim, sMotivo.Trim) = True Then
                                            MsgBox("La Devolucion " + sMovimiento.Trim + " se cancelo satisfactoriamente ", MsgBoxStyle.Exclamation, "Atencion")
                                            RellenaGrid()
                                        End If
                                    ElseIf sEstatusDevolucion.Trim.ToUpper = "CANCELADO" Then
                                        MsgBox("La Devolucion ya ha sido  CANCELADA anteriormente", MsgBoxStyle.Exclamation, "Estatus Incorrecto")
                                    Else
                                        MsgBox("La Devolucion no se puede cancelar , presenta un estatus  Incorrecto", MsgBoxStyle.Exclamation, "Imposible Cancelar Devolucion")
                                    End If
                                End If


                            End If


                        End If
                    End If
                End If

                ' Opens the journal entry named in the clicked cell for viewing only. A blank
                ' entry number exits without opening the viewer.
                If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Or Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLCPOLIZA" Then
                    If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Then
                        sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value.ToString)
                    Else
                        sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCPoliza").Value.ToString)
                    End If

                    If Trim(sPoliza) = "" Then Exit Sub

                    ' The viewer receives the current company, the entry number and the CONSULTA
                    ' mode before it is shown modally.
                    frmVerCtbPoliza.CmbEmpresa.Text = Glb_Id_Empresa
                    frmVerCtbPoliza.TxtPoliza.Text = sPoliza
                    frmVerCtbPoliza.TxtAccion.Text = "CONSULTA"
                    frmVerCtbPoliza.ShowDialog()
                    ' After the modal viewer returns, the default instance is closed and set to
                    ' Nothing. The next click then creates a new viewer instead of reusing one
                    ' with old field values.
                    frmVerCtbPoliza.Close()
                    frmVerCtbPoliza = Nothing


                End If
            End If
        End If
        Exit Sub
' Any error in the handler ends here with its number in the title; state already changed, such as
' a finished cancellation, is not undone.
MError:

        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error " + Err.Number.ToString())
    End Sub

    ''' <summary>
    ''' When the client box loses focus with a non-blank value, CLI_SP_TraerDatosxCliente looks up
    ''' the client and the name is read back from Glb_NombreCliente. Because of On Error Resume
    ''' Next, the name box gets whatever that variable holds, even if the lookup fails.
    ''' </summary>
    Private Sub TxtClienteConsulta_LostFocus(sender As Object, e As EventArgs) Handles TxtClienteConsulta.LostFocus
        On Error Resume Next
        If TxtClienteConsulta.Text.Trim.Length > 0 Then
            CLI_SP_TraerDatosxCliente(Trim(TxtClienteConsulta.Text))
            TxtNombreClienteConsulta.Text = Glb_NombreCliente
        End If

    End Sub
End Class
