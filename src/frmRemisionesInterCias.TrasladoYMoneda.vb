' Backs an inter-company remission form: customer name lookup, CFDI relation-type visibility,
' carta porte import, currency conversion of the sale detail, delivery-address capture, in-transit
' stock adjustment and invoicing of a remission. Currency changes flow from the rate box losing
' focus into Validar_CambioMoneda_TC, which calls ActualizaDetalleporCambioMoneda only when the
' currency or a foreign rate differs from the last applied values kept in txtMoneda_A and txtTC_A.
' AccionPedidoVenta gates that recalculation to actions 1 and 2, and the carta porte import sets
' it to 5. Obtener_InfoMovSel copies the current Grid row into shared fields that the
' delivery-address handler then reads.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmRemisionesInterCias
    Inherits System.Windows.Forms.Form

    Private Sub TxtClienteConsulta_LostFocus(sender As Object, e As System.EventArgs) Handles TxtClienteConsulta.LostFocus
        ' With On Error Resume Next, a failing lookup does not stop the handler, so the name box
        ' receives whatever Glb_NombreCliente holds at that moment.
        On Error Resume Next
        If TxtClienteConsulta.Text.Trim.Length <= 0 Then Exit Sub

        CLI_SP_TraerDatosxCliente(Trim(TxtClienteConsulta.Text))
        TxtNombreClienteConsulta.Text = Glb_NombreCliente
    End Sub
    Private Sub cboTipoRelacionCFDI_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboTipoRelacionCFDI.SelectedIndexChanged
        ' iOpcCbos must be 1 for selection changes to affect the controls; with any other value
        ' the visibility of the application controls is left as it is.
        If cboTipoRelacionCFDI.Items.Count > 0 And iOpcCbos = 1 Then

            ' Relation type 04 hides the amount-application button, boxes and labels; every other
            ' value shows them again, so switching back and forth toggles them.
            If cboTipoRelacionCFDI.SelectedValue = "04" Then '--Sustitucion de CFDIs previos 
                btnaplicar.Visible = False
                txtMontoAplicado.Visible = False
                txtSaldoAnt.Visible = False
                lblMontoAplicado.Visible = False
                lblSaldoDocto.Visible = False
            Else

                btnaplicar.Visible = True
                txtMontoAplicado.Visible = True
                txtSaldoAnt.Visible = True
                lblMontoAplicado.Visible = True
                lblSaldoDocto.Visible = True
            End If

        End If


    End Sub

    ''' <summary>
    ''' Compares the first column of each returned row, as text, with Glb_Id_Empresa; the first
    ''' match shows the carta porte group and button and returns, while no match or an empty table
    ''' hides both.
    ''' </summary>
    Private Sub ValidaEmpresasCartaPorte()
        Dim Operaciones As New CreacionCartaPorte.OperacionesController
        Dim dt As DataTable

        dt = Operaciones.EmpresasCartaPorte

        For Each dr As DataRow In dt.Rows
            If dr.Item(0).ToString.Equals(Glb_Id_Empresa) Then
                GroupBoxCartaPorte.Visible = True
                btnGenerarCfdiTraslado.Visible = True
                Exit Sub
            End If
        Next

        'Si no se encuentra la empresa.
        GroupBoxCartaPorte.Visible = False
        btnGenerarCfdiTraslado.Visible = False
    End Sub

    Private Sub btnGenerarCfdiTraslado_Click(sender As Object, e As System.EventArgs) Handles btnGenerarCfdiTraslado.Click
        Dim Operaciones As CreacionCartaPorte.OperacionesController
        Dim ObjetoCartaPorte As CreacionCartaPorte.ObjetoExportacion
        Dim IdDocumento, CartaPorteRelacionada As String

        ' Set before any check, so even a cancelled import leaves the action at 5, which the
        ' currency handlers treat as neither new nor modified.
        AccionPedidoVenta = 5


        ' Only an empty grid is refused; the document used later is the row of the current cell,
        ' not a checked or multi-selected row.
        If Me.Grid.Rows.Count <= 0 Then
            MsgBox("No se ha seleccionado ningún registro al que añadir el complemento", MsgBoxStyle.Exclamation, "Error (Importar)")
            Exit Sub
        End If

        AccionPedidoVenta = 5

        'Paso #1 Cargar el Archivo json.
        Dim archivo As New OpenFileDialog
        archivo.Filter = "Archivos JSON (*.JSON)|*.json" 'Mostrar solamente los archivos json, exclyendo el resto.
        archivo.Multiselect = False

        Dim ruta As String = String.Empty

        ' Cancelling the dialog leaves ruta empty, which the next check reports.
        If archivo.ShowDialog = Windows.Forms.DialogResult.OK Then
            ruta = archivo.FileName
        End If

        If String.IsNullOrWhiteSpace(ruta) Then
            MsgBox("No se seleccionó ningún archivo", MsgBoxStyle.Exclamation, "Error (Importar)")
            Exit Sub
        End If

        'Paso #2 Leer el archivo json.

        Dim contenido As String = String.Empty

        Try
            contenido = IO.File.ReadAllText(ruta)
        Catch ex As Exception
            MsgBox("No se pudo leer el archivo: " + ex.Message, MsgBoxStyle.Exclamation, "Error (Importar)")
            Exit Sub
        End Try

        Try
            ' Of the deserialized object only LlaveGeneradaCartaPorte is used; if it cannot be
            ' read at the import call, the Try around that call reports the exception.
            ObjetoCartaPorte = Newtonsoft.Json.JsonConvert.DeserializeObject(Of CreacionCartaPorte.ObjetoExportacion)(contenido)
        Catch ex As Exception
            MsgBox("No se pudo leer el archivo: " + ex.Message, MsgBoxStyle.Exclamation, "Error (Importar)")
            Exit Sub
        End Try
        ' The ColVenta cell of the current row is the document id the carta porte is attached to.
        IdDocumento = Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString
        CartaPorteRelacionada = String.Empty
        Operaciones = New CreacionCartaPorte.OperacionesController

        Try
            ' CartaPorteRelacionada starts empty and is shown in both outcomes, so any text in the
            ' success or error message comes from whatever the import call leaves in it.
            If Operaciones.ImportarCartaPorte(IdDocumento, Glb_Id_Empresa, Glb_Id_Sucursal, ObjetoCartaPorte.LlaveGeneradaCartaPorte, Glb_Usuario, CartaPorteRelacionada) Then
                MsgBox(CartaPorteRelacionada, MsgBoxStyle.Information, "Éxito (Importar)")
            Else
                MsgBox(CartaPorteRelacionada, MsgBoxStyle.Exclamation, "Error (Importar)")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Importar")
        End Try

    End Sub

#Region "CAMBIO DE TIPO DE CAMBIO"
    ''' <summary>
    ''' Converts every detail line from the stored price into the newly chosen currency. Discount is
    ''' applied before IVA and retention. Example: precio 200, rate 20
    ''' gives 10; cantidad 3 gives importe 30; porcdscto 10 gives dscto 3; iva 16 gives (30-3)*0.16
    ''' = 4.32; ret 4 gives (30-3)*0.04 = 1.08; subtotal is 27 + 4.32 - 1.08 = 30.24.
    ''' </summary>
    Sub ActualizaDetalleporCambioMoneda()
        ' Records the currency and rate the detail is now in, so Validar_CambioMoneda_TC converts
        ' again only when the combo or a foreign currency's rate differs from these values.
        txtMoneda_A.Text = CboMoneda.SelectedValue
        txtTC_A.Text = txtTipoCambio.Text
        ' The text converts implicitly to Double, so a non-numeric rate raises an error here; the
        ' rate box handler only checks it for foreign currencies, and for MXN it has already been
        ' forced to 1.
        Dim dTipoCambio As Double = txtTipoCambio.Text

        Dim Cantidad As Decimal
        Dim SubImporteArti As Double
        Dim ImporteIva As Double
        Dim PrecioArti As Double
        Dim SubTotalPart As Double
        Dim DsctoPart As Double
        Dim PorcIvaArti As Double
        Dim PorcRetencionArti As Double
        Dim ImporteImpRetencion As Double

        ' Each row is converted from its stored precio, not from the previous preciovta, so
        ' repeated currency changes do not compound; switching back to MXN with rate 1 gives
        ' preciovta equal to precio, e.g. 200.
        For Each registro As DataRow In dtDetallePedidoVta.Rows
            'cambio moneda
            PrecioArti = registro("precio") / dTipoCambio
            Cantidad = CDbl(registro("cantidad"))

            PorcIvaArti = registro("iva")
            PorcRetencionArti = registro("ret")
            SubImporteArti = PrecioArti * Cantidad

            DsctoPart = 0
            ' A zero or negative discount percentage leaves the discount at 0.
            If CDbl(registro("porcdscto")) > 0 Then
                DsctoPart = SubImporteArti * (CDbl(registro("porcdscto")) / 100)
            End If


            ImporteIva = ((SubImporteArti - DsctoPart) * (PorcIvaArti / 100))
            ImporteImpRetencion = (SubImporteArti - DsctoPart) * (PorcRetencionArti / 100)
            SubTotalPart = (SubImporteArti - DsctoPart) + ImporteIva - ImporteImpRetencion


            'Actualizamos Datos
            registro("preciovta") = FormatNumber(PrecioArti, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            ' FormatNumber rounds to 4 decimals only when storing, while IVA, retention and
            ' subtotal are computed from unrounded values; e.g. precio 100 at rate 3 stores
            ' 33.3333 while the importe for 3 units is computed from 33.333... and stored as
            ' 100.0000.
            registro("impiva") = FormatNumber(ImporteIva, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            registro("importe") = FormatNumber(SubImporteArti, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            registro("dscto") = FormatNumber(DsctoPart, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            registro("impret") = FormatNumber(ImporteImpRetencion, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            registro("subtotal") = FormatNumber(SubTotalPart, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

            ' AcceptChanges inside the loop commits the whole table on every row, so the converted
            ' rows are no longer marked as modified afterwards.
            dtDetallePedidoVta.AcceptChanges()

        Next

        ' The table is rebound to the detail grid and the document totals are recalculated from
        ' the converted lines.
        GridArti.DataSource = dtDetallePedidoVta
        TotalesDocumentoVta()

    End Sub
    Private Sub txtTipoCambio_LostFocus(sender As Object, e As System.EventArgs) Handles txtTipoCambio.LostFocus

        ' For any currency other than MXN, a rate that is missing or not above 1 is refused and
        ' focus returns to the rate box.
        If CboMoneda.SelectedValue <> "MXN" And Not (IsNumeric(txtTipoCambio.Text) AndAlso CDbl(txtTipoCambio.Text) > 1) Then
            MsgBox("El Tipo de Cambio para moneda extranjera debera ser mayor a 1", vbExclamation, "Tipo Cambio Incorrecto")
            txtTipoCambio.Focus()
            Exit Sub
        End If

        ' For MXN the rate is forced to 1 before the comparison, so for MXN only a currency change
        ' triggers conversion, never a rate edit.
        If CboMoneda.SelectedValue = "MXN" Then txtTipoCambio.Text = 1
        Validar_CambioMoneda_TC()
    End Sub

    ''' <summary>
    ''' Recalculates only for actions 1 and 2 (new or modified document), only when the detail grid
    ''' has rows, and only when the currency, or the rate of a foreign currency, actually changed.
    ''' </summary>
    Sub Validar_CambioMoneda_TC()
        If (CboMoneda.Items.Count > 0 AndAlso (AccionPedidoVenta = 1 Or AccionPedidoVenta = 2)) Then
            '-------Solo si se esta dando de Alta o modificacion de Documentos
            If GridArti.Rows.Count > 0 Then  '--Solo si Existe información en el dtDetallePedidoVta
                ' Example: the detail was last applied as USD at 20; typing 20.5 in USD converts
                ' again, choosing MXN converts with rate 1, and leaving USD 20 unchanged does
                ' nothing.
                If RTrim(CboMoneda.SelectedValue) <> RTrim(txtMoneda_A.Text) Or (CboMoneda.SelectedValue <> "MXN" And RTrim(txtTipoCambio.Text) <> RTrim(txtTC_A.Text)) Then ActualizaDetalleporCambioMoneda()
            End If
        End If
    End Sub
    Private Sub CboMoneda_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CboMoneda.SelectedIndexChanged

        ' Only moves focus to the rate box; the conversion itself happens when that box loses
        ' focus and runs Validar_CambioMoneda_TC.
        If iOpcCbos = 1 AndAlso (AccionPedidoVenta = 1 Or AccionPedidoVenta = 2) Then
            txtTipoCambio.Focus()
        End If

    End Sub
#End Region
    Private Sub btnDomicilioReparto_Click(sender As System.Object, e As System.EventArgs) Handles btnDomicilioReparto.Click

        ' With an empty grid the click does nothing and shows no message.
        If Grid.Rows.Count > 0 Then
            Obtener_InfoMovSel()

            '---------Verifica Informacion de Fac/ Rem
            If Len(Trim(sId_ClienteSel)) > 0 Then
                ' Index 1 of the returned array is stored as the order's status and index 2
                ' decides the case below; only PEDIDO_VTA continues to the address dialog.
                Dim sDatosEstatus As String() = DameEstatusPedidoVenta(sMovimientoSel)
                EstatusPedidoVenta = sDatosEstatus(1)

                Dim sEstatusCOT_PED As String = sDatosEstatus(2)

                Select Case sEstatusCOT_PED
                    Case "COTIZACION"
                        MsgBox("El Documento Seleccionado : " & Trim(sMovimientoSel) & " está en estatus cotización. Para capturar la información de entrega, debe de convertirse en pedido", vbCritical, "Estatus Incorrecto")
                        Exit Sub

                    Case "PEDIDO_VTA"
                        '-------Abrimos para asigar sus datos corresp.

                    Case Else
                        MsgBox("El Documento Seleccionado : " & Trim(sMovimientoSel) & " ya fue colocado, no es Posible Modificarlo. Si desea cambiar la información de entrega, notifique al coordinador de ventas de la sucursal", vbCritical, "Estatus Incorrecto")
                        Exit Sub
                End Select
                ' The selected row's customer, name, branch and movement are passed to the
                ' delivery-address form before it opens modally.
                FrmSelDomicilioReparto.txtId_Cliente.Text = sId_ClienteSel
                FrmSelDomicilioReparto.TxtNombreCliente.Text = sNombreClienteSel
                FrmSelDomicilioReparto.txtId_Sucursal.Text = sId_SucursalSel
                FrmSelDomicilioReparto.txtMovimiento.Text = sMovimientoSel
                FrmSelDomicilioReparto.ShowDialog()

            Else
                ' Reached when the selected row has a blank customer id.
                MsgBox("Selecciona un movimiento para continuar", vbExclamation, "Atencion")
                Exit Sub
            End If
        End If
    End Sub

    Sub Obtener_InfoMovSel()
        If Grid.Rows.Count > 0 Then

            Dim CurrRow As Integer = Grid.CurrentRow.Index
            If CurrRow >= 0 Then

                ' These shared fields feed other handlers, such as the delivery-address click, and
                ' hold the values of the row current when this runs.
                sId_ClienteSel = Grid.Rows(CurrRow).Cells("ColCliente").Value
                sRFC_ClienteSel = Grid.Rows(CurrRow).Cells("ColRFC").Value
                sNombreClienteSel = Grid.Rows(CurrRow).Cells("ColNombreCliente").Value
                sMovimientoSel = Grid.Rows(CurrRow).Cells("ColVenta").Value
                sTipoEntregaSel = Grid.Rows(CurrRow).Cells("ColEntrega").Value
                sId_SucursalSel = Grid.Rows(CurrRow).Cells("ColSucursal").Value
                sTipoDoctoSel = Grid.Rows(CurrRow).Cells("ColTipoDocto").Value
                sUUIDSel = Grid.Rows(CurrRow).Cells("ColUUID").Value
                sEstatusSel = Grid.Rows(CurrRow).Cells("ColEstatus").Value
                ' The amount cell is read as trimmed text and converted with CDbl, so it must hold
                ' a number.
                dTotalSel = CDbl(Grid.Rows(CurrRow).Cells("ColImporte").Value.ToString.Trim)
                ' A Nothing value in the related cancellation UUID cell becomes an empty string.
                If IsNothing(Grid.Rows(CurrRow).Cells("ColUUID_RelCANC").Value) = True Then
                    sUUIDRelCANCSel = ""
                Else
                    sUUIDRelCANCSel = Grid.Rows(CurrRow).Cells("ColUUID_RelCANC").Value
                End If
                sCancelableSel = Grid.Rows(CurrRow).Cells("ColTipoCanc").Value
                sAcuseCancSel = (Grid.Rows(CurrRow).Cells("ColAcuseCANC").Value).ToString.Trim
                scMotivoCANC_CFDIsel = (Grid.Rows(CurrRow).Cells("ColcMotivoCANC").Value).ToString.Trim
                sMotivoCANC_CFDI_sel = (Grid.Rows(CurrRow).Cells("ColMotivoCANC").Value).ToString.Trim
            End If
        End If
    End Sub

    Private Sub cboTipoDocumento_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboTipoDocumento.SelectedIndexChanged
        ' The text is trimmed and upper-cased so the type names match the uppercase cases of the
        ' color method.
        CambiarBackColorTipoDocto(Trim(UCase(cboTipoDocumento.Text)))
    End Sub

    Private Sub EnableDiseableTransito()

        ' With On Error Resume Next a non-numeric box makes its assignment be skipped while the
        ' other lines still run.
        On Error Resume Next
        ' Checking adds the in-transit quantity to existence and available, and unchecking
        ' subtracts it, so toggling restores the values: existence 10 with 4 in transit becomes
        ' 14, then 10 again.
        If chkSobrePedido.Checked Then
            txt_EnTransito.Enabled = True
            TxtExistencia.Text = Decimal.Parse(TxtExistencia.Text) + Decimal.Parse(txt_EnTransito.Text)

            txtDisponible.Text = Decimal.Parse(txtDisponible.Text) + Decimal.Parse(txt_EnTransito.Text)
        Else
            txt_EnTransito.Enabled = False
            TxtExistencia.Text = Decimal.Parse(TxtExistencia.Text) - Decimal.Parse(txt_EnTransito.Text)
            txtDisponible.Text = Decimal.Parse(txtDisponible.Text) - Decimal.Parse(txt_EnTransito.Text)
        End If

    End Sub

    Sub CambiarBackColorTipoDocto(ByVal Tipo As String)
        Dim ColorSel As Color
        ' Any other type leaves ColorSel at the default Color value, which is then assigned to all
        ' three controls.
        Select Case Tipo
            Case "COTIZACION"
                ColorSel = Color.LightYellow
            Case "PEDIDO_VTA"
                ColorSel = Color.Azure
            Case "FACTURA"
                ColorSel = Color.White
        End Select
        FrameVenta.BackColor = ColorSel
        txtRegimenFiscal.BackColor = ColorSel
        txtc_RegimenFiscal.BackColor = ColorSel

    End Sub

    Private Sub cboTipoDocumento_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cboTipoDocumento.KeyPress
        ' Marking every key press handled blocks typing, so the document type changes only by
        ' choosing from the list.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Any error jumps to L0, which shows the error and ends the click.
    ''' </summary>
    Private Sub BtnGeneraFactura_Click(sender As Object, e As System.EventArgs) Handles BtnGeneraFactura.Click
        On Error GoTo L0

        ' A missing current row raises an error here, which the L0 handler reports.
        Dim CurrRow As Integer = Grid.CurrentRow.Index
        Dim sMovimientoSel As String
        Cursor.Current = Cursors.WaitCursor

        If CurrRow >= 0 Then
            sMovimientoSel = Grid.Rows(CurrRow).Cells("ColVenta").Value
            Dim SDatosEstablecidosCot As String() = DameEstatusPedidoVenta(sMovimientoSel)


            ' A "0" in the first element means no data was found for the remission.
            If SDatosEstablecidosCot(0) = "0" Then
                MsgBox("No se ha podido localizado informacion para la Remision : " & sMovimientoSel, vbExclamation, "Error al verificar datos de cotizacion")
                Cursor = Cursors.Default
                Exit Sub
            End If

            Dim sEstatusCot As String = SDatosEstablecidosCot(1)
            Dim sEstatus As String = SDatosEstablecidosCot(2)

            ' Only remissions in ACTUALIZAD status are invoiced; any other status ends the click
            ' without a message.
            Select Case sEstatusCot
                Case "ACTUALIZAD"
                    '--Facturamos las remisiones correspondientes
                    Glb_cnnServer().Dispose()
                    Dim DatosFacturacion As String() = CLI_SP_FacturaRemision(sMovimientoSel.Trim)

                    ' "0" in the first element means the invoice was created; its number comes in
                    ' the second element, and the grid is refilled so the remission's new state
                    ' shows; any other result shows nothing.
                    If DatosFacturacion(0) = "0" Then
                        MsgBox("Se Genero la Factura " & DatosFacturacion(1) & " de la Remision " & sMovimientoSel & " ", MsgBoxStyle.Information, "Remision Facturada ")

                        RellenaGrid()
                    End If


            End Select
        End If
        ' Keeps the normal path from falling into the error handler below.
        Exit Sub
L0:
        ' Restores the cursor set to waiting at the start before showing the error text.
        Cursor.Current = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error")
    End Sub


End Class
