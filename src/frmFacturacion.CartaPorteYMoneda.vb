Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports itextsharp.text
Imports itextsharp.text.pdf
Imports Newtonsoft.Json
Imports torreVio.CreacionCartaPorte

Partial Public Class frmFacturacion
    Inherits System.Windows.Forms.Form

    '*************************************************************************SECCION SOLO CONSULTAS
    Private Sub TxtPrecio_KeyPress(sender As Object, e As EventArgs) Handles TxtPrecio.KeyPress
        VOficina.Key_NumerosyDecimal(TxtPrecio, e)
    End Sub

    Private Sub TxtClienteConsulta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtClienteConsulta.LostFocus
        ' Any error during the lookup leaves the name box unchanged.
        On Error Resume Next

        If TxtClienteConsulta.Text.Trim.Length > 0 Then

            Conexiones.CLI_SP_TraerDatosxCliente(Trim(TxtClienteConsulta.Text))
            ' This depends on the lookup above setting Glb_NombreCliente.
            Me.TxtNombreClienteConsulta.Text = Glb_NombreCliente
        End If
    End Sub
    '*************************************************************************FIN SECCION SOLO CONSULTAS
    Private Sub cboTipoRelacionCFDI_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipoRelacionCFDI.SelectedIndexChanged
        ' The handler acts only when iOpcCbos is 1. Any other value leaves the controls as they
        ' are.
        If cboTipoRelacionCFDI.Items.Count > 0 And iOpcCbos = 1 Then
            ' Relation type "04" hides the applied-amount and previous-balance controls. Every
            ' other type shows them.
            If cboTipoRelacionCFDI.SelectedValue = "04" Then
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
    ''' Valida a cuál empresa pertenece en un catálogo para mostrar o no los
    ''' controles que permiten la generación de un CFDI de tipo traslado a
    ''' partir de una carta porte relacionada al documento facturado.
    ''' </summary>
    Private Sub ValidaEmpresasCartaPorte()
        Dim controller = New CreacionCartaPorte.OperacionesController()
        Dim empresasCartaPorte = controller.EmpresasCartaPorte()
        For Each empresaCartaPorte As DataRow In empresasCartaPorte.Rows
            ' The first column is compared as text with Glb_Id_Empresa. The first match shows both
            ' controls and returns, and no match (or an empty table) hides them.
            If empresaCartaPorte(0).ToString().Equals(Glb_Id_Empresa) Then
                GroupBoxCartaPorte.Visible = True
                btnGenerarCfdiTraslado.Visible = True
                Return
            End If
        Next
        GroupBoxCartaPorte.Visible = False
        btnGenerarCfdiTraslado.Visible = False
    End Sub

    ''' <summary>
    ''' Permite al usuario seleccionar del explorador un archivo con formato JSON
    ''' generado a partir de la relación de una carta porte relacionada al documento
    ''' facturado que se encuentra en el sistema, para que genere un documento CFDI
    ''' de tipo traslado.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnGenerarCfdiTraslado_Click(sender As Object, e As EventArgs) Handles btnGenerarCfdiTraslado.Click
        AccionPedidoVenta = eTipoAccionVta.NuevoComplementoCartaPorte
        ' A grid row is required because the order folio is read from the current cell's row.
        If Not Me.Grid.Rows.Count > 0 Then
            MsgBox("No se ha seleccionado ningún registro al que añadir el complemento", MsgBoxStyle.Exclamation, "Error (Importar)")
            Exit Sub
        End If
        AccionPedidoVenta = eTipoAccionVta.NuevoComplementoCartaPorte
        'Desplegamos el cuadro de diálogo del explorador.
        Dim exploradorArchivos = New OpenFileDialog()
        exploradorArchivos.Filter = "Archivos JSON (*.JSON)|*.json"
        exploradorArchivos.Multiselect = False
        Dim rutaArchivo As String = String.Empty
        If exploradorArchivos.ShowDialog() = DialogResult.OK Then
            rutaArchivo = exploradorArchivos.FileName
        End If
        ' A cancelled dialog leaves the path empty and ends here.
        If String.IsNullOrWhiteSpace(rutaArchivo) Then
            MsgBox("No se seleccionó ningún archivo", MsgBoxStyle.Exclamation, "Error (Importar)")
            Exit Sub
        End If
        Dim cadenaJSON As String = String.Empty
        'Intentamos leer el contenido del archivo en un string.
        Try
            cadenaJSON = File.ReadAllText(rutaArchivo)
        Catch ex As Exception
            MsgBox($"No se pudo leer el archivo: {ex.Message}", MsgBoxStyle.Exclamation, "Error (Importar)")
            Exit Sub
        End Try
        'Deserializamos el documento del lado del cliente.
        Dim contenido As ObjetoExportacion = Nothing
        Try
            contenido = JsonConvert.DeserializeObject(Of ObjetoExportacion)(cadenaJSON)
        Catch ex As Exception
            MsgBox($"No se pudo leer el archivo: {ex.Message}", MsgBoxStyle.Exclamation, "Error (Importar)")
            Exit Sub
        End Try
        'Llamamos al método para la importación de la relación, proporcionando el contenido en caso de éxito.
        Dim folioPedidoSeleccionado As String = Me.Grid.Rows(Me.Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString()
        Dim mensajeError As String = String.Empty
        Dim controller As CreacionCartaPorte.OperacionesController = New CreacionCartaPorte.OperacionesController()
        Try
            ' The same mensajeError text is shown whether the import succeeds or fails. The return
            ' value only picks the icon and title.
            If controller.ImportarCartaPorte(folioPedidoSeleccionado, Glb_Id_Empresa, Glb_Id_Sucursal, contenido.LlaveGeneradaCartaPorte, Glb_Usuario, mensajeError) Then
                MsgBox(mensajeError, MsgBoxStyle.Information, "Éxito (Importar)")
            Else
                MsgBox(mensajeError, MsgBoxStyle.Exclamation, "Error (Importar)")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Importar")
        End Try
    End Sub

    Sub ActualizaDetalleporCambioMoneda()
        ' txtMoneda_A and txtTC_A record the currency and rate just applied, so
        ' Validar_CambioMoneda_TC sees them as equal and does not recalculate again.
        txtMoneda_A.Text = CboMoneda.SelectedValue
        txtTC_A.Text = txtTipoCambio.Text
        Dim dTipoCambio As Double
        Dim dPrecio_A As Double
        Dim dPrecio_DEC As Double
        Dim dCantidad_DEC As Decimal
        Dim dBase_DEC As Double
        Dim dPorcIva_DEC As Double
        Dim dImpIva_DEC As Double
        Dim dImporteArti_DEC As Double
        Dim dPorcDscto_DEC As Double
        Dim dImporteDscto_DEC As Double
        Dim dPorcRetencion_DEC As Double
        Dim dImpRetencion_DEC As Double
        Dim dTotal_DEC As Double

        dTipoCambio = CDbl(txtTipoCambio.Text)

        For Each dr As DataRow In dtDetallePedidoVta.Rows
            With dr

                ' Prices are always converted from the stored "precio" column, which is never
                ' overwritten; only "preciovta" gets the result, so repeated currency changes do
                ' not compound. Example: precio 200, rate 20, cantidad 3, porcdscto 10, iva 16,
                ' ret 4 gives price 10, importe 30, dscto 3, base 27, IVA 4.32, retention 1.2,
                ' subtotal 30.12.
                dPrecio_A = .Item("precio") / dTipoCambio

                dCantidad_DEC = CDbl(.Item("cantidad"))
                dPrecio_DEC = CDbl(dPrecio_A)
                dImporteArti_DEC = dPrecio_DEC * dCantidad_DEC
                dPorcIva_DEC = CDbl(.Item("iva"))
                dPorcRetencion_DEC = CDbl(.Item("ret"))
                dImporteDscto_DEC = 0.0

                If CDbl(.Item("porcdscto")) > 0 Then
                    dImporteDscto_DEC = dImporteArti_DEC * (CDbl(.Item("porcdscto")) / 100)
                End If

                dBase_DEC = dImporteArti_DEC - dImporteDscto_DEC

                dImpIva_DEC = dBase_DEC * (dPorcIva_DEC / 100)
                ' Retention and IVA are both taken on the discounted base.
                dImpRetencion_DEC = dBase_DEC * (dPorcRetencion_DEC / 100)
                dTotal_DEC = dBase_DEC + dImpIva_DEC - dImpRetencion_DEC

                ' Amounts are written back as text with 4 decimals, grouped by the regional
                ' settings.
                .Item("preciovta") = FormatNumber(dPrecio_DEC, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                .Item("impiva") = FormatNumber(dImpIva_DEC, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                .Item("importe") = FormatNumber(dImporteArti_DEC, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                .Item("dscto") = FormatNumber(dImporteDscto_DEC, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                .Item("impret") = FormatNumber(dImpRetencion_DEC, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                .Item("subtotal") = FormatNumber(dTotal_DEC, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

                ' Each row is accepted right away, so the recalculation leaves no pending changes
                ' in the table.
                dtDetallePedidoVta.AcceptChanges()

            End With
        Next

        GridArti.DataSource = dtDetallePedidoVta

        TotalesDocumentoVta()
    End Sub

    Private Sub txtTipoCambio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTipoCambio.LostFocus
        ' For any currency other than MXN, a missing rate or one of 1 or less is refused, and the
        ' recalculation is skipped. MXN always forces the rate to 1.
        If CboMoneda.SelectedValue <> "MXN" And Not (IsNumeric(txtTipoCambio.Text) AndAlso CDbl(txtTipoCambio.Text) > 1) Then
            MsgBox("El Tipo de Cambio para moneda extranjera debera ser mayor a 1", MsgBoxStyle.Exclamation, "Tipo Cambio Incorrecto")
            txtTipoCambio.Focus()
            Exit Sub
        ElseIf CboMoneda.SelectedValue = "MXN" Then
            txtTipoCambio.Text = 1
        End If

        Validar_CambioMoneda_TC()
    End Sub

    ''' <summary>
    ''' The detail is recalculated only for a new or modified sale that has article rows, and only
    ''' when the selected currency differs from txtMoneda_A, or a foreign currency's rate from
    ''' txtTC_A. Trailing spaces are ignored in those comparisons.
    ''' </summary>
    Sub Validar_CambioMoneda_TC()
        If CboMoneda.Items.Count > 0 Then
            If AccionPedidoVenta = eTipoAccionVta.NuevaVenta Or AccionPedidoVenta = eTipoAccionVta.ModificaVenta Then
                If GridArti.Rows.Count > 0 Then
                    If Not RTrim(CboMoneda.SelectedValue) = RTrim(txtMoneda_A.Text) Or (CboMoneda.SelectedValue <> "MXN" And RTrim(txtTipoCambio.Text) <> RTrim(txtTC_A.Text)) Then
                        ActualizaDetalleporCambioMoneda()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub CboMoneda_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboMoneda.SelectedIndexChanged

        If iOpcCbos = 1 Then
            If AccionPedidoVenta = eTipoAccionVta.NuevaVenta Or AccionPedidoVenta = eTipoAccionVta.ModificaVenta Then
                ' Changing the currency only moves focus to the rate box. The recalculation runs
                ' when that box loses focus.
                txtTipoCambio.Focus()
            End If
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

    End Sub

    Private Sub btnDomicilioReparto_Click(sender As Object, e As EventArgs) Handles btnDomicilioReparto.Click
        Dim sInfo() As String
        If Grid.Rows.Count > 0 Then
            Obtener_InfoMovSel()
            ' An empty client id is taken to mean that no movement is selected.
            If Len(Trim(sId_ClienteSel)) <= 0 Then
                MsgBox("Selecciona un movimiento para continuar", MsgBoxStyle.Exclamation, "Atencion")
                Exit Sub
            End If
            ' Element 1 of the result is kept in EstatusPedidoVenta, and element 2 decides. Only
            ' PEDIDO_VTA continues to delivery-address entry.
            sInfo = Conexiones.DameEstatusPedidoVenta(sMovimientoSel)
            EstatusPedidoVenta = sInfo(1)
            Dim EstatusPedido As String
            EstatusPedido = sInfo(2)
            If EstatusPedido = "COTIZACION" Then
                MsgBox("El Documento Seleccionado : " + Trim(sMovimientoSel) + " está en estatus cotización. Para capturar la información de entrega, debe de convertirse en pedido", MsgBoxStyle.Critical, "Estatus Incorrecto")
                Exit Sub
            ElseIf EstatusPedido <> "PEDIDO_VTA" Then
                MsgBox("El Documento Seleccionado : " + Trim(sMovimientoSel) + " ya fue colocado, no es Posible Modificarlo. Si desea cambiar la información de entrega, notifique al coordinador de ventas de la sucursal", MsgBoxStyle.Critical, "Estatus Incorrecto")
                Exit Sub
            End If
            FrmSelDomicilioReparto.txtId_Cliente.Text = sId_ClienteSel
            FrmSelDomicilioReparto.TxtNombreCliente.Text = sNombreClienteSel
            FrmSelDomicilioReparto.txtId_Sucursal.Text = sId_SucursalSel
            FrmSelDomicilioReparto.txtMovimiento.Text = sMovimientoSel
            FrmSelDomicilioReparto.ShowDialog()
        End If
    End Sub

    Sub Obtener_InfoMovSel()
        If Grid.Rows.Count > 0 Then
            ' Values are read from the row holding the current cell, not from the selection.
            Dim selectrow As Integer = Grid.CurrentRow.Index
            If selectrow >= 0 Then
                sId_ClienteSel = Grid.Rows(selectrow).Cells("ColCliente").Value
                sRFC_ClienteSel = Grid.Rows(selectrow).Cells("ColRFC").Value
                sNombreClienteSel = Grid.Rows(selectrow).Cells("ColNombreCliente").Value
                sMovimientoSel = Grid.Rows(selectrow).Cells("ColVenta").Value
                sTipoEntregaSel = Grid.Rows(selectrow).Cells("ColEntrega").Value
                sId_SucursalSel = Grid.Rows(selectrow).Cells("ColSucursal").Value
                sTipoDoctoSel = Grid.Rows(selectrow).Cells("ColTipoDocto").Value
                sUUIDSel = Grid.Rows(selectrow).Cells("ColUUID").Value
                sEstatusSel = Grid.Rows(selectrow).Cells("ColEstatus").Value
                ' The trimmed text of the amount is converted to Double on assignment.
                dTotalSel = Grid.Rows(selectrow).Cells("ColImporte").Value.ToString.Trim
                'Se agregó este campo al grid
                If IsNothing(Grid.Rows(selectrow).Cells("ColUUID_RelCANC").Value) Then
                    sUUIDRelCANCSel = ""
                Else
                    sUUIDRelCANCSel = Grid.Rows(selectrow).Cells("ColUUID_RelCANC").Value
                End If
                sCancelableSel = Grid.Rows(selectrow).Cells("ColTipoCanc").Value
                sAcuseCancSel = Grid.Rows(selectrow).Cells("ColAcuseCANC").Value.ToString.Trim
                'MOTIVO DE CANCELACION
                scMotivoCANC_CFDIsel = Grid.Rows(selectrow).Cells("ColcMotivoCANC").Value.ToString.Trim
                sMotivoCANC_CFDI_sel = Grid.Rows(selectrow).Cells("ColMotivoCANC").Value.ToString.Trim
            End If
        End If
    End Sub

    'Para cambiar el color de fondo dependiendo del estado del documento (Cotización o Venta)
    Private Sub cboTipoDocumento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipoDocumento.SelectedIndexChanged
        ' Trimming and upper-casing are needed so the combo text matches the Case labels.
        Call CambiarBackColorTipoDocto(Trim(UCase(cboTipoDocumento.Text)))
    End Sub
    'Se agregó para que al escribir con el teclado no cambie el combo ni se genere un Backcolor diferente.
    Private Sub cboTipoDocumento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboTipoDocumento.KeyPress
        ' Typing is swallowed, so the type changes only through the list and the colours follow
        ' the selection.
        e.Handled = True
    End Sub
    ''' <summary>
    ''' The in-transit quantity is added when the box is checked, and the same amount is subtracted
    ''' when it is cleared, even if txt_EnTransito was edited in between. Example: existence
    ''' 10 and in transit 4 give 14, then back to 10. With On Error Resume Next, a non-numeric text
    ''' skips that assignment and the next one runs.
    ''' </summary>
    Private Sub EnableDiseableTransito()
        On Error Resume Next
        If chkSobrePedido.Checked = True Then
            Me.txt_EnTransito.Enabled = True
            dTransitoSumado = CType(Me.txt_EnTransito.Text, Decimal)
            Me.TxtExistencia.Text = CType(TxtExistencia.Text, Decimal) + dTransitoSumado
            Me.txtDisponible.Text = CType(Me.txtDisponible.Text, Decimal) + dTransitoSumado
        Else
            Me.txt_EnTransito.Enabled = False
            Me.TxtExistencia.Text = CType(TxtExistencia.Text, Decimal) - dTransitoSumado
            Me.txtDisponible.Text = CType(Me.txtDisponible.Text, Decimal) - dTransitoSumado
            dTransitoSumado = 0
        End If
    End Sub
    Private dTransitoSumado As Decimal
    Sub CambiarBackColorTipoDocto(ByVal Tipo As String)
        Dim _back As Color
        Select Case Tipo
            Case "COTIZACION"
                _back = Color.LightYellow
            Case "PEDIDO_VTA"
                _back = Color.Azure
            Case "FACTURA"
                _back = Color.White
            ' Any other type leaves _back as Color.Empty.
            Case Else
        End Select
        FrameVenta.BackColor = _back
        txtRegimenFiscal.BackColor = _back
        txtc_RegimenFiscal.BackColor = _back
    End Sub

    Private Sub TraerCantidadArticuloenTransito()
        Dim parametros As Dictionary(Of String, Object) = New Dictionary(Of String, Object) From {
        {"nameProcedure", "Prov.SPR_TraerPedidosArticuloEnTransito"},
        {"@Empresa", Glb_Id_Empresa},
        {"@Sucursal", cboSucursal.Text},
        {"@Movimiento", txtMovimiento.Text},
        {"@Articulo", TxtCodigoArticulo.Text},
        {"@opcion", 2},
        {"@iError", 0},
        {"@msg", ""}}
        Dim dt As Data.DataTable = _ClaseGenerica.GetConsultaSP(parametros)
        ' The result is expected to have at least one row. Its first cell is the in-transit
        ' quantity.
        Dim Transito As Decimal = dt.Rows(0)(0).ToString
        Me.txt_EnTransito.Text = Transito
    End Sub

End Class
