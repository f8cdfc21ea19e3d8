' Fills the article-detail grid of a guarantee credit note and handles the buttons and grid clicks
' that stamp, cancel and download its CFDI, and that update, cancel or request authorization for
' the guarantee. RellenaGridDetalle loads lines into the dtDetalleNCRGarantias table bound to
' GridArti. With one option it pairs the guarantee lines with the invoice lines for the same
' article; with the other it copies the invoice lines into both sets of columns. The stamping,
' cancellation and XML handlers work on the current row of Grid and identify the document by
' movement and client id; stamping and cancellation then reload the list with RellenaGrid. Paired
' CheckedChanged handlers keep the filter checkboxes and the date pickers consistent.
Imports System.Data.SqlClient

Partial Public Class frmNCGarantias
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the detail rows for one document into dtDetalleNCRGarantias and binds that table to
    ''' GridArti. With iOpc = 1 each row is a line of Movimiento, paired by article with the lines
    ''' of MovimientoFact, so the Fact columns hold invoice figures and the plain columns hold
    ''' guarantee figures. Any other iOpc reads only MovimientoFact and fills both sets with the
    ''' same values. The table is cleared first, so each call replaces the previous contents.
    ''' </summary>
    Public Sub RellenaGridDetalle(Movimiento As String, MovimientoFact As String, iOpc As Integer)
        On Error GoTo ErrorFunc

        Dim cmd As SqlCommand
        Dim dr As SqlDataReader
        Dim sSQL As String
        Dim Contador As Integer
        sSQL = ""
        ' The inner query keeps every line of the guarantee, and the left join adds the invoice
        ' values by article. COALESCE turns a missing match into '' or 0. Example: a guarantee
        ' line for article A with cantidad 2 and an invoice line for A with cantidad 5 give
        ' cantidad 2 and CantFact 5. An article absent from the invoice gives CantFact 0, and an
        ' article on two invoice lines yields two rows.
        If iOpc = 1 Then

            sSQL = " SELECT GAR.*,COALESCE(d.articulo,'') as ArticuloFact,COALESCE(d.cantidad,0) as CantFact,COALESCE(d.importe,0) as ImporteFact,"
            sSQL &= " COALESCE(d.impuesto,0) as impuestofact ,COALESCE(d.descuento,0) as dsctofact,COALESCE(d.subtotal,0) as subtotalfact "
            sSQL &= " From (Select "
            sSQL &= " f.articulo, f.concepto, f.renglon,f.cantidad, f.unidadvta, f.precioventa, f.importe,f.iva,f.porcdscto, "
            sSQL &= " f.impuesto, f.descuento as dscto,f.subtotal, "
            sSQL &= " coalesce(f.c_ClaveUnidad,'') as c_ClaveUnidad,"
            sSQL &= " coalesce(f.c_ClaveProdServ,'') as c_ClaveProdServ,"
            sSQL &= " coalesce(f.c_Impuesto,'') as c_Impuesto,"
            sSQL &= " coalesce(f.c_TipoFactor,'') as c_TipoFactor,"
            sSQL &= " coalesce(f.c_Tasa,0) as c_Tasa"
            sSQL &= " from facturasdet F"
            sSQL &= " WHERE f.movimiento = @Movimiento) GAR"
            sSQL &= " left join facturasdet D on D.articulo =GAR.articulo  AND  d.movimiento= @MovimientoFact "

        Else
            ' Aliases the same invoice columns twice (cantidad and CantFact, importe and
            ' importefact, and so on) so the row-filling loop below can read one set of column
            ' names whatever iOpc is.
            sSQL = " Select "
            sSQL &= " f.articulo,f.renglon, f.concepto, f.cantidad as CantFact,f.cantidad, f.unidadvta, f.precioventa, f.importe,f.importe as importefact,"
            sSQL &= " f.iva,f.impuesto,f.impuesto as impuestofact, f.porcdscto,f.descuento as dscto,f.descuento as dsctofact,f.subtotal,f.subtotal as subtotalfact,"
            sSQL &= " coalesce(f.c_ClaveUnidad,'') as c_ClaveUnidad,"
            sSQL &= " coalesce(f.c_ClaveProdServ,'') as c_ClaveProdServ,"
            sSQL &= " coalesce(f.c_Impuesto,'') as c_Impuesto,"
            sSQL &= " coalesce(f.c_TipoFactor,'') as c_TipoFactor,"
            sSQL &= " coalesce(f.c_Tasa,0) as c_Tasa"
            sSQL &= " from facturasdet F "
            sSQL &= " WHERE f.movimiento = @MovimientoFact"

        End If

        cmd = New SqlCommand(sSQL, Glb_cnnServer)
        ' @Movimiento appears only in the iOpc = 1 query, so it is bound only then; both queries
        ' use @MovimientoFact.
        If iOpc = 1 Then
            cmd.Parameters.AddWithValue("@Movimiento", Movimiento.Trim)
        End If
        cmd.Parameters.AddWithValue("@MovimientoFact", MovimientoFact.Trim)
        dr = cmd.ExecuteReader

        Contador = 0
        Cursor = Cursors.WaitCursor

        ' Clearing before reading keeps rows from a previous document out of the grid.
        dtDetalleNCRGarantias.Rows.Clear()

        If dr.HasRows = True Then
            While dr.Read
                RowTemDetalle = dtDetalleNCRGarantias.NewRow

                ' Key fields are trimmed. The reader's importe is stored as importeGarantia, while
                ' importeFact keeps the invoice amount; in the query for any other iOpc the two
                ' are the same value.
                RowTemDetalle("articulo") = Trim(dr("articulo"))
                RowTemDetalle("renglon") = Trim(dr("renglon"))
                RowTemDetalle("Descripcion") = dr("concepto").ToString.Trim
                RowTemDetalle("CantFact") = dr("CantFact")
                RowTemDetalle("cantidad") = dr("cantidad")
                RowTemDetalle("unidadvta") = dr("unidadvta")
                RowTemDetalle("preciovta") = dr("precioventa")
                RowTemDetalle("iva") = dr("iva")
                RowTemDetalle("Porcdscto") = dr("porcdscto")
                RowTemDetalle("impuesto") = dr("impuesto")
                RowTemDetalle("impuestofact") = dr("impuestofact")
                RowTemDetalle("importeFact") = dr("importeFact")
                RowTemDetalle("importeGarantia") = dr("importe")
                RowTemDetalle("dsctoFact") = dr("dsctoFact")
                RowTemDetalle("dscto") = dr("dscto")
                RowTemDetalle("subtotal") = dr("subtotal")
                RowTemDetalle("subtotalfact") = dr("subtotalfact")
                ' Every row carries both movement ids exactly as passed in, trimmed, whichever
                ' query ran.
                RowTemDetalle("MovimientoFact") = MovimientoFact.Trim
                RowTemDetalle("MovimientoGarantia") = Movimiento.Trim
                RowTemDetalle("c_ClaveUnidad") = dr("c_ClaveUnidad")
                RowTemDetalle("c_ClaveProdServ") = dr("c_ClaveProdServ")
                RowTemDetalle("c_Impuesto") = dr("c_Impuesto")
                RowTemDetalle("c_TipoFactor") = dr("c_TipoFactor")
                RowTemDetalle("c_Tasa") = dr("c_Tasa")
                dtDetalleNCRGarantias.Rows.Add(RowTemDetalle)
            End While
        End If


        Cursor = Cursors.Default
        GridArti.DataSource = dtDetalleNCRGarantias

        Contador = dtDetalleNCRGarantias.Rows.Count
        ' Once loading ends the progress bar is set to full and the title shows the row count; for
        ' example, 3 rows give the product name followed by " (3) Renglones ".
        Barra.Value = Barra.Maximum

        Text = My.Application.Info.ProductName + " (" + CStr(Contador) + ") Renglones "

        dr.Close()
        dr = Nothing
        Exit Sub
' Any runtime error lands here. The cursor is restored, the reader is closed if it was opened and
' the message is shown; the table keeps any rows added before the failure.
ErrorFunc:
        Cursor = Cursors.Default
        If dr IsNot Nothing Then dr.Close()
        dr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error ( RellenaGridDetalle )")
    End Sub

    Private Sub chkDevPendTimbrar_CheckedChanged(sender As Object, e As EventArgs) Handles chkDevPendTimbrar.CheckedChanged
        If chkDevPendTimbrar.Checked = True Then
            ' The two filters exclude each other, and either one disables the date range. Checking
            ' this box clears the other, whose handler keeps the dates disabled while this box is
            ' checked.
            chk_Dev_SinAcuse.Checked = False
            DpFechaIni.Enabled = False
            DpFechaFin.Enabled = False
        Else
            DpFechaIni.Enabled = Not chk_Dev_SinAcuse.Checked
            DpFechaFin.Enabled = Not chk_Dev_SinAcuse.Checked
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the handler above: the date pickers come back only when neither filter is checked.
    ''' For example, unchecking this box while chkDevPendTimbrar is checked leaves them disabled.
    ''' </summary>
    Private Sub chk_Dev_SinAcuse_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Dev_SinAcuse.CheckedChanged
        If chk_Dev_SinAcuse.Checked = True Then
            chkDevPendTimbrar.Checked = False
            DpFechaIni.Enabled = False
            DpFechaFin.Enabled = False
        Else
            DpFechaIni.Enabled = Not chkDevPendTimbrar.Checked
            DpFechaFin.Enabled = Not chkDevPendTimbrar.Checked
        End If
    End Sub

    ''' <summary>
    ''' Stamps the credit note in the selected row, refusing rows that already carry a UUID, then
    ''' reloads the list so the new UUID shows. Nothing happens when no row is current.
    ''' </summary>
    Private Sub btnTimbrar_Click(sender As Object, e As EventArgs) Handles btnTimbrar.Click
        Dim Indice As Integer = If(Grid.CurrentRow Is Nothing, -1, Grid.CurrentRow.Index)
        If Indice >= 0 Then
            Dim sMovAbono As String = Grid.Rows(Indice).Cells("ColNCRGarantia").Value.ToString.Trim
            Dim sIdCliente As String = Grid.Rows(Indice).Cells("ColCliente").Value.ToString.Trim

            'validacion
            If Grid.Rows(Indice).Cells("ColUUID").Value.ToString.Trim.TrimEnd.Trim.Length > 0 Then
                MsgBox("El documento seleccionado ya ha sido timbrado anteriormente, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                Exit Sub
            End If

            ' Movement and client are passed separately here, while cancellation and XML download
            ' use their concatenation as the key.
            CfdiTimbrar.GeneraXML_NCR_NCAv40(sMovAbono.Trim, sIdCliente.Trim, False)

            RellenaGrid()

        End If
    End Sub

    ''' <summary>
    ''' Requests fiscal cancellation for the selected row only when it has a UUID and no
    ''' cancellation acknowledgment yet; otherwise one of the two messages is shown. Once a row is
    ''' selected, the list is reloaded in every case.
    ''' </summary>
    Private Sub btnCancelaTimbre_Click(sender As Object, e As EventArgs) Handles btnCancelaTimbre.Click
        Dim sUUID As String = ""
        Dim sAcuseCANC As String = ""
        Dim Indice As Integer = If(Grid.CurrentRow Is Nothing, -1, Grid.CurrentRow.Index)
        If Indice >= 0 Then
            Dim sMovAbono As String = Grid.Rows(Indice).Cells("ColNCRGarantia").Value.ToString.Trim
            Dim sIdCliente As String = Grid.Rows(Indice).Cells("ColCliente").Value.ToString.Trim
            sUUID = Grid.Rows(Indice).Cells("ColUUID").Value.ToString.Trim
            sAcuseCANC = Grid.Rows(Indice).Cells("ColAcuseCANC").Value.ToString.Trim
            'validacion
            Glb_Rfc_R_Cfdi = Grid.Rows(Indice).Cells("ColRFC").Value.ToString.Trim
            Glb_Total_Cfdi = CDbl(Grid.Rows(Indice).Cells("ColImporte").Value.ToString.Trim)
            Glb_Tipo_Cfdi = "E"
            If sUUID.TrimEnd.Trim.Length > 0 Then
                If sAcuseCANC.TrimEnd.Trim.Length > 0 Then
                    MsgBox("El documento seleccionado ya tiene una cancelacion fiscal, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                Else
                    ' The document key is the movement followed by the client id; for example,
                    ' NCR100 and C25 give NCR100C25, the same key BtnXML_Click uses for the
                    ' download.
                    CfdiTimbrar.CancelacionFiscalV4(False, sMovAbono.Trim + sIdCliente.Trim, sUUID)
                End If
            Else
                MsgBox("El documento seleccionado no tiene timbre fiscal, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
            End If

            RellenaGrid()

        End If
    End Sub

    ''' <summary>
    ''' Downloads the stored XML for the selected row by its movement-plus-client key and offers to
    ''' save it; if the result is empty, no dialog appears and nothing is reported.
    ''' </summary>
    Private Sub BtnXML_Click(sender As Object, e As EventArgs) Handles BtnXML.Click
        Dim Indice As Integer = If(Grid.CurrentRow Is Nothing, -1, Grid.CurrentRow.Index)
        If Indice >= 0 Then

            Dim sMovimiento As String = CStr(Grid.Rows(Indice).Cells("ColNCRGarantia").Value)
            Dim sIdCliente As String = CStr(Grid.Rows(Indice).Cells("ColCliente").Value)

            Dim sMovAbono As String = sMovimiento.Trim + sIdCliente.Trim

            Dim sDatosXML As String = CfdiTimbrar.DescargarXML(sMovAbono.Trim)
            If Len(sDatosXML) > 0 Then

                With SaveFileDialog1
                    .Reset()
                    .Filter = "Ficheros de texto (*.xml)|*.xml"
                    .FileName = sMovAbono.Trim & ".xml"
                    If .ShowDialog() = DialogResult.OK Then
                        ' WriteAllText is called with append True, so an existing file is deleted
                        ' first; otherwise the new XML would be added after the old content.
                        If My.Computer.FileSystem.FileExists(.FileName) Then
                            My.Computer.FileSystem.DeleteFile(.FileName)
                            My.Computer.FileSystem.WriteAllText(.FileName, sDatosXML, True)
                        Else
                            My.Computer.FileSystem.WriteAllText(.FileName, sDatosXML, True)
                        End If


                    End If

                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps at least one of chkNR and chkRE checked: clearing chkNR turns chkRE on, which raises
    ''' chkRE's handler. That handler sets the same value again, which raises no further event, so
    ''' no loop follows.
    ''' </summary>
    Private Sub chkDevolucionRefact_CheckedChanged(sender As Object, e As EventArgs) Handles chkNR.CheckedChanged
        If chkNR.Checked = False Then

            chkRE.Checked = True

        End If
    End Sub

    ''' <summary>
    ''' Tests chkNR, not the box that changed, so chkRE cannot be cleared while chkNR is unchecked;
    ''' once chkNR is checked, chkRE can be cleared freely.
    ''' </summary>
    Private Sub chkPorDevolucion_CheckedChanged(sender As Object, e As EventArgs) Handles chkRE.CheckedChanged
        If chkNR.Checked = False Then
            chkRE.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the customer picker modally and copies whatever Glb_IdCliente and Glb_NombreCliente
    ''' then hold into the query fields. On Error Resume Next lets any failure pass without a
    ''' message, and focus still moves to the refresh button.
    ''' </summary>
    Private Sub BtnBuscaClienteConsulta_Click(sender As Object, e As EventArgs) Handles BtnBuscaClienteConsulta.Click
        On Error Resume Next
        frmSelCliente.ShowDialog()
        TxtClienteConsulta.Text = Glb_IdCliente
        TxtNombreClienteConsulta.Text = Glb_NombreCliente
        cmdRefrescar.Focus()
    End Sub

    ''' <summary>
    ''' Dispatches a click on an action cell of Grid by column name. ColAccion updates or cancels
    ''' the guarantee, ColAutorizado opens an authorization request, and ColPoliza or ColCPoliza
    ''' opens the accounting policy viewer. The first two paths depend on the status, authorized
    ''' flag and action read for the guarantee just before.
    ''' </summary>
    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick
        On Error GoTo ErrorFunc
        Dim Indice As Integer = 0
        Dim idGarantia As String = ""
        Dim sMovCotizacion As String = ""
        Dim IdMovimientoFact As String = ""
        Dim DepartamentoAutoriza As String = ""
        Indice = e.RowIndex
        ' A negative row index means the header was clicked.
        If Indice < 0 Then
            Exit Sub
        End If

        idGarantia = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColNCRGarantia").Value.ToString)
        Dim Estatus As String
        Dim sMov As String = ""

        Dim param() As String

        ' param(0) = "0" means no data was found. Otherwise param(1) is the status, param(4) the
        ' authorized flag and param(5) the action; the last two are kept in form fields.
        param = DameEstatusPedidoVenta(idGarantia)

        If param(0) = "0" Then
            MsgBox("No se ha podido localizar informacion para la garantia : " & idGarantia, MsgBoxStyle.Exclamation, "Error al verificar datos de cotizacion")
            Exit Sub
        Else
            Estatus = param(1)
            sMov = param(2)

            sAutorizado = param(4)
            sAccion = param(5)

        End If


        If Grid.CurrentCell.RowIndex <= Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then
            If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLACCION" Then
                Select Case sAccion
                    Case = "ACTUALIZAR" '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                        ' An update runs only for a guarantee still in CAPTURA that is already
                        ' authorized ("SI"). A first reply element whose Val is 0 counts as
                        ' success; anything else is reported as a failure.
                        If Estatus.Trim.ToUpper = "CAPTURA" And sAutorizado.ToString.Trim = "SI" Then
                            If MsgBox("¿Deseas Actualizar la Garantia " & idGarantia & "? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Actualizar Garantia") = MsgBoxResult.Yes Then
                                Dim ServerResp() As String

                                ServerResp = CLI_SP_GeneraNCRGarantiaAutorizada(idGarantia)
                                If Val(ServerResp(0)) = 0 Then
                                    MsgBox("Se Actualizo la Garantia " & idGarantia & " Correctamente", MsgBoxStyle.Information, "Actualizacion de Garantia")
                                    RellenaGrid()
                                Else
                                    MsgBox("La Garantia no pudo Actualizarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Exclamation, "Actualizacion de Garantia")
                                End If
                            End If
                        End If
                    Case = "CANCELAR"  '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                        ' Cancelling needs authorization "SI", a confirmation and a reason of 1 to
                        ' 200 characters after trimming. An empty reason aborts with a message,
                        ' and a longer one only shows a warning and cancels nothing. A failed
                        ' cancellation call exits without any message from this handler.
                        If UCase(Trim(sAutorizado)) = "SI" Then
                            If MsgBox("Deseas Cancelar  el Documento : " & Trim(idGarantia) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then
                                Exit Sub
                            Else
                                Dim RazonCancel As String = ""
                                RazonCancel = InputBox("Razon de Cancelacion:", "Cancelar Movimiento : " & idGarantia.Trim, "")
                                If RazonCancel.Trim.Length = 0 Then
                                    MsgBox("La operacion solicitada ha sido cancelada ", MsgBoxStyle.Information, "Cancelacion de Movimiento")
                                    Exit Sub
                                Else
                                    If RazonCancel.Trim.Length > 200 Then
                                        MsgBox("La Razon de cancelacion  es demasiado extensa, intente nuevamente ", MsgBoxStyle.Information, "Cancelacion de Movimiento")


                                    Else
                                        If Not CLI_SP_CancelarNCRGarantia(idGarantia.Trim, RazonCancel.Trim) Then
                                            Exit Sub
                                        Else
                                            MsgBox("El movimiento " & idGarantia.Trim & " se cancelo satisfactoriamente ", MsgBoxStyle.Exclamation, "Atencion")
                                            RellenaGrid()
                                        End If

                                    End If
                                End If
                            End If
                        End If

                End Select
            ElseIf Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLAUTORIZADO" Then
                Select Case sAccion
                    Case = "ACTUALIZAR"
                        ' A request is offered only while the guarantee is in CAPTURA with
                        ' authorization pending ("PEND"). If an earlier open request exists for
                        ' the same document, the user must confirm before another is sent.
                        If Estatus.Trim.ToUpper = "CAPTURA" And UCase(Trim(sAutorizado)) = "PEND" Then
                            If ExisteCliSolicitudAutorizacion(idGarantia, "FACTURAS", "ACTUALIZAR") Then

                                If MsgBox("Ya existe una Solicitud de Autorizacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Solicitud de Autorizacion ") = MsgBoxResult.No Then
                                    Exit Sub
                                End If
                            End If


                            ' Fills the default instance of the request form field by field before
                            ' showing it modally; the request targets table FACTURAS with
                            ' department CONTROL.
                            FrmCliSolicitaAutorizacion.txtTipoAutorizacion.Text = "ACTUALIZAR"
                            FrmCliSolicitaAutorizacion.txtDocumento.Text = idGarantia
                            FrmCliSolicitaAutorizacion.txtId_Cliente.Text = Grid.Rows(Indice).Cells("ColCliente").Value
                            FrmCliSolicitaAutorizacion.TxtCliente.Text = Grid.Rows(Indice).Cells("ColNombreCliente").Value
                            FrmCliSolicitaAutorizacion.txt_Id_Sucursal.Text = Grid.Rows(Indice).Cells("ColSucursal").Value
                            FrmCliSolicitaAutorizacion.txtTotal.Text = Grid.Rows(Indice).Cells("ColImporte").Value
                            FrmCliSolicitaAutorizacion.txtTabla.Text = "FACTURAS"
                            FrmCliSolicitaAutorizacion.txtDeptoAutoriza.Text = "CONTROL"
                            FrmCliSolicitaAutorizacion.txtMovimiento.Text = idGarantia
                            FrmCliSolicitaAutorizacion.txtConcepto.Text = Grid.Rows(Indice).Cells("ColConcepto").Value
                            FrmCliSolicitaAutorizacion.txtFechaSolicitud.Text = Format(DateTime.Now, "dd/MM/yyyy HH:mm:ss")
                            FrmCliSolicitaAutorizacion.Opacity = 0.9
                            FrmCliSolicitaAutorizacion.ShowDialog()
                        End If
                End Select
            ElseIf Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Or Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLCPOLIZA" Then

                ' The policy id is read from whichever of the two columns was clicked; an empty id
                ' means there is no policy, and nothing opens.
                If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Then
                    IdMovimientoFact = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value.ToString)
                Else
                    IdMovimientoFact = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCPoliza").Value.ToString)
                End If

                If Trim(IdMovimientoFact) = "" Then
                    Exit Sub
                End If
                With frmVerCtbPoliza
                    .CmbEmpresa.Text = Glb_Id_Empresa
                    .TxtPoliza.Text = IdMovimientoFact
                    .TxtAccion.Text = "CONSULTA"
                    .ShowDialog()
                    .Close()
                End With
                ' Setting the default form instance to Nothing discards it, so the next use starts
                ' with a fresh viewer rather than the fields left from this one.
                frmVerCtbPoliza = Nothing

            End If
        End If


        Exit Sub
' Errors anywhere in the dispatch, such as a missing cell or a short param array, end here with
' the error number in the title.
ErrorFunc:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error " & Err.Number.ToString)
    End Sub

    ''' <summary>
    ''' Left empty, so clicks in GridArti trigger nothing.
    ''' </summary>
    Private Sub GridArti_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridArti.CellContentClick

    End Sub

    Private Sub TxtClienteConsulta_TextChanged(sender As Object, e As EventArgs) Handles TxtClienteConsulta.TextChanged

    End Sub

    Private Sub TxtCliente_TextChanged(sender As Object, e As EventArgs) Handles TxtCliente.TextChanged

    End Sub
End Class
