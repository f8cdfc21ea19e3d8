' Event handlers and helpers for the capture side of the sales-document form. They update the
' client's fiscal address, attach related CFDI documents with the amount applied to each,
' recalculate detail lines when the currency or exchange rate changes, fill an item from a
' discount ticket, and import a carta porte JSON file for the selected sale. dtRelCfdi and
' dtAplicaciones are kept row-for-row in the same order, and btnDel removes from both by the
' list's selected index. Dialogs and lookup procedures pass their results back through Glb_
' variables, which are read right after ShowDialog or the lookup call. AccionPedidoVenta (modes 1
' or 2 here) and iOpcCbos = 1 gate most of the reactions.
Imports System.IO
Imports Microsoft.SqlServer
Imports Microsoft.SqlServer.Server
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports torreVio.CreacionCartaPorte
Imports Newtonsoft.Json

Partial Public Class frmRemisiones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the address text boxes over the clientes row for the current company and the client
    ''' code in TxtCliente. Text fields are trimmed, while the postal code is only uppercased.
    ''' </summary>
    Private Sub btnActualizarDomicilioCliente_Click(sender As System.Object, e As EventArgs) Handles btnActualizarDomicilioCliente.Click

        ' Any runtime error jumps to the label below and shows one generic message. The Exit Sub
        ' before the label keeps a successful update from reaching it.
        On Error GoTo Err_btnDomFiscalCli

        Dim SqlUpdate As String = ""

        SqlUpdate += " Update clientes "
        SqlUpdate += " set direccion = @direccion, colonia = @colonia, entrecalles = @entrecalles, ciudad = @ciudad, edo = @edo, c_pais = @c_pais, pais = @pais, cpostal = @cpostal"
        SqlUpdate += " where id_empresa = @id_empresa"
        SqlUpdate += " and id_cliente = @id_cliente"

        ' The command runs on the shared connection and enlists in Transa, so whether the update
        ' persists depends on how that transaction ends.
        Dim cmd As New SqlClient.SqlCommand(SqlUpdate, Glb_cnnServer, Transa)
        cmd.Parameters.AddWithValue("@direccion", txtDirCli.Text.Trim)
        cmd.Parameters.AddWithValue("@colonia", txtColoniaCli.Text.Trim)
        cmd.Parameters.AddWithValue("@entrecalles", txtEntreCallesCli.Text.Trim)
        cmd.Parameters.AddWithValue("@ciudad", txtCiudadCli.Text.Trim)
        cmd.Parameters.AddWithValue("@edo", txtEdoCli.Text.Trim)
        cmd.Parameters.AddWithValue("@c_pais", txtcPaisCli.Text.Trim)
        cmd.Parameters.AddWithValue("@pais", txtPaisCli.Text.Trim)
        cmd.Parameters.AddWithValue("@cpostal", txtCPCli.Text.ToUpper)
        ' Passes an empty string instead of Nothing when no company is set.
        cmd.Parameters.AddWithValue("@id_empresa", If(Glb_Id_Empresa, ""))
        cmd.Parameters.AddWithValue("@id_cliente", TxtCliente.Text.Trim)
        cmd.ExecuteNonQuery()
        Exit Sub
Err_btnDomFiscalCli:
        MsgBox("Error al intentar actualizar domicilio fiscal en Clientes  ", vbCritical, "Error en Actualizacion ")
    End Sub

    ''' <summary>
    ''' The account picker opens only in modes 1 and 2. It leaves its choice in Glb_CliCtaBancaria,
    ''' which is copied into the form after the dialog closes.
    ''' </summary>
    Private Sub btnCtaBancaria_Click(sender As System.Object, e As EventArgs) Handles btnCtaBancaria.Click
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
            FrmSelCliCtasBancarias.txtId_Cliente.Text = TxtCliente.Text.Trim
            FrmSelCliCtasBancarias.ShowDialog()
            txtCtaBancaria.Text = Glb_CliCtaBancaria
        End If
    End Sub

    ''' <summary>
    ''' Adds one related CFDI. Its row goes into dtRelCfdi and a matching row goes into
    ''' dtAplicaciones in the same position, so later index-based removal stays aligned.
    ''' </summary>
    Private Sub btnAdd_Click(sender As System.Object, e As EventArgs) Handles btnAdd.Click
        If (Len(Trim(TxtCliente.Text)) <= 0) Then
            MsgBox("Debes Especificar el Cliente ", MsgBoxStyle.Exclamation, "Cliente no valido")
            Exit Sub
        End If


        ' Relation type "04" allows a single related document, so a second one is refused.
        If cboTipoRelacionCFDI.SelectedValue = "04" Then
            If listCfdiRelacionados.Items.Count > 0 Then
                MsgBox("Para este tipo de Relacion Fiscal, solo es posible relacionar un documento, revise su informacion", vbExclamation, "Atencion")
                Exit Sub
            End If
        End If

        Dim Aplicar As Double = 0
        Dim newFrmSelCFDiaRelacionar As New frmSelCFDiaRelacionar
        newFrmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text
        newFrmSelCFDiaRelacionar.cboSucursal.Text = cboSucursal.Text
        newFrmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text
        newFrmSelCFDiaRelacionar.txtMonedaDefault.Text = CboMoneda.SelectedValue
        newFrmSelCFDiaRelacionar.txtSucursalDefault.Text = cboSucursal.SelectedValue
        newFrmSelCFDiaRelacionar.txt_c_TipoComprobante.Text = "'I'"
        newFrmSelCFDiaRelacionar.txtTipoDoctoDefault.Text = "FACTURA"
        newFrmSelCFDiaRelacionar.txt_c_TipoRelacion.Text = cboTipoRelacionCFDI.SelectedValue
        newFrmSelCFDiaRelacionar.txtUUID.Text = ""
        newFrmSelCFDiaRelacionar.ShowDialog()

        ' The selector reports the chosen document through Glb_sUUIDRel, Glb_SaldoDoctoRel and
        ' Glb_sCveDocumentoFacturaRel. An empty UUID means nothing was chosen.
        If Len(Trim(Glb_sUUIDRel)) > 0 Then
            Aplicar = Glb_SaldoDoctoRel
            ' The balance is stored negated. A document with a balance of 1500 is stored and
            ' displayed as -1500, and btnaplicar compares amounts against the negation of that
            ' figure.
            Aplicar = Aplicar * -1

            Dim drRel As DataRow = dtRelCfdi.NewRow
            Dim drApli As DataRow = dtAplicaciones.NewRow

            ' Application row layout: document key, negated balance, and amount applied, which
            ' starts at 0.
            drApli(0) = Glb_sCveDocumentoFacturaRel
            drApli(1) = Aplicar
            drApli(2) = 0

            drRel(0) = txtMovimiento.Text
            drRel(1) = Glb_sCveDocumentoFacturaRel
            drRel(2) = Glb_sUUIDRel
            ' A candidate equal in movement, document key and UUID to an existing row is treated
            ' as a duplicate. In that case neither table gets a row, so both tables stay the same
            ' length.
            Dim lPaso As Boolean = True
            For Each drX As DataRow In dtRelCfdi.Rows
                If drX.ItemArray(0) = drRel.ItemArray(0) And drX.ItemArray(1) = drRel.ItemArray(1) And drX.ItemArray(2) = drRel.ItemArray(2) Then
                    lPaso = False
                    Exit For
                End If
            Next

            If lPaso = True Then
                dtRelCfdi.Rows.Add(drRel)
                dtAplicaciones.Rows.Add(drApli)

                txtSaldoAnt.Text = Aplicar
                txtMontoAplicado.Text = "0"
                ' Rebinding the list shows the document key and keeps the UUID as value. Selecting
                ' the last item puts the new document under the cursor.
                listCfdiRelacionados.DataSource = dtRelCfdi
                listCfdiRelacionados.DisplayMember = "Cve_Documento_Rel"
                listCfdiRelacionados.ValueMember = "UUID_Rel"
                listCfdiRelacionados.SelectedIndex = listCfdiRelacionados.Items.Count - 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected document from both tables at the same index, relying on their shared
    ''' order. It then reuses the click handler to show the balance and amount of whichever item is
    ''' selected next.
    ''' </summary>
    Private Sub btnDel_Click(sender As System.Object, e As EventArgs) Handles btnDel.Click
        If listCfdiRelacionados.Items.Count > 0 Then
            If dtAplicaciones.Rows.Count > 0 Then
                dtAplicaciones.Rows.RemoveAt(listCfdiRelacionados.SelectedIndex)
            End If
            If dtRelCfdi.Rows.Count > 0 Then
                dtRelCfdi.Rows.RemoveAt(listCfdiRelacionados.SelectedIndex)
            End If

            listCfdiRelacionados.DataSource = dtRelCfdi
            listCfdiRelacionados_Click(sender, e)
        Else
            txtSaldoAnt.Text = 0
            txtMontoAplicado.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' While iOpcCbos is 1, the checkbox is seeded from GLB_IvaFrontera (checked when it is
    ''' nonzero) and then validated against the branch.
    ''' </summary>
    Private Sub cboSucursal_LostFocus(sender As Object, e As EventArgs) Handles cboSucursal.LostFocus
        If iOpcCbos = 1 Then
            chk_UsaIvaFrontera.Checked = (GLB_IvaFrontera <> 0)
            ValidaIvaFrontera()
        End If
    End Sub

    ''' <summary>
    ''' EsFrontera sets Glb_Sucursal_Frontera for the company and the branch text. The checkbox
    ''' stays visible and checked only when it was already checked and the branch is a border
    ''' branch; otherwise it is hidden and cleared.
    ''' </summary>
    Sub ValidaIvaFrontera()
        EsFrontera(Glb_Id_Empresa, cboSucursal.Text)
        If chk_UsaIvaFrontera.Checked = True And Glb_Sucursal_Frontera = True Then
            chk_UsaIvaFrontera.Visible = True
            chk_UsaIvaFrontera.Checked = True
        Else
            chk_UsaIvaFrontera.Visible = False
            chk_UsaIvaFrontera.Checked = False
        End If
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Each list item is a DataRowView, so row(1) is the document key. It is matched against column
    ''' 0 of dtAplicaciones. When no row matches, the two boxes keep whatever they showed before.
    ''' </summary>
    Private Sub listCfdiRelacionados_Click(sender As System.Object, e As EventArgs) Handles listCfdiRelacionados.Click

        If listCfdiRelacionados.Items.Count > 0 Then
            Dim dato As String = listCfdiRelacionados.SelectedItem.row(1).ToString()
            For Each dr As DataRow In dtAplicaciones.Rows
                If dr.ItemArray(0) = dato Then
                    txtSaldoAnt.Text = dr.ItemArray(1)
                    txtMontoAplicado.Text = dr.ItemArray(2)
                    Exit For
                End If
            Next
        Else
            txtSaldoAnt.Text = 0
            txtMontoAplicado.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' Validates the typed amount against the displayed negated balance. With a balance of -1500,
    ''' 1600 is refused, 1500 is accepted, and 0 or a negative amount is refused.
    ''' </summary>
    Private Sub btnaplicar_Click(sender As System.Object, e As EventArgs) Handles btnaplicar.Click
        If txtMontoAplicado.Text = "" Then
            MsgBox("Debes Especificar un Monto Para Aplicar", MsgBoxStyle.Exclamation, "Monto Aplicado")
            Exit Sub
        End If

        If CDbl(txtMontoAplicado.Text) > -CDbl(txtSaldoAnt.Text) Then
            MsgBox("La Aplicación debe ser menor al saldo del documento", MsgBoxStyle.Information, "Error Monto Aplicado")
            Exit Sub
        End If

        If CDbl(txtMontoAplicado.Text) <= 0 Then
            MsgBox("Debes especificar el monto de la  Aplicación ", MsgBoxStyle.Information, "Error Monto Aplicado")
            Exit Sub
        End If

        If listCfdiRelacionados.Items.Count > 0 Then
            Dim dato As String = listCfdiRelacionados.SelectedItem.row(1).ToString()
            For Each dr As DataRow In dtAplicaciones.Rows
                If dr.ItemArray(0) = dato Then
                    ' The accepted amount is stored in the application row of the selected
                    ' document, in column 2.
                    dr(2) = txtMontoAplicado.Text
                    MsgBox("La Aplicación Se realizó correctamente.", MsgBoxStyle.Information, "Error Monto Aplicado")
                    Exit For
                End If
            Next
        Else
            MsgBox("No existe nada por aplicar.", MsgBoxStyle.Information, "Error Monto Aplicado")
        End If
    End Sub

    ''' <summary>
    ''' Loads an item from a discount ticket. VTS_SP_TraerTicketDscto fills Glb_Articulo,
    ''' Glb_Precio, Glb_Cant_Articulo and Glb_Dscto, which are copied in field order, and the item
    ''' fields are then locked.
    ''' </summary>
    Private Sub txtTicketDscto_Leave(sender As Object, e As EventArgs) Handles txtTicketDscto.Leave
        If (Len(Trim(txtTicketDscto.Text)) > 0) Then
            VTS_SP_TraerTicketDscto(Glb_Id_Empresa, Glb_IdCliente, txtTicketDscto.Text)
            TxtCodigoArticulo.Text = Glb_Articulo

            TxtCodigoArticulo_LostFocus(sender, e)

            ' The price is assigned after TxtCodigoArticulo_LostFocus runs, so any value that
            ' handler left in TxtPrecio is replaced by the ticket's price.
            TxtPrecio.Text = FormatNumber(Glb_Precio, 2)
            txtCantidad.Text = Glb_Cant_Articulo
            txtCantidad_LostFocus(sender, e)

            txtPorcDescuento.Text = Glb_Dscto

            TxtCodigoArticulo.Enabled = False
            TxtPrecio.Enabled = False
            txtCantidad.Enabled = False

            CalcularTotalArticulo()

        Else
            ' Clearing the ticket unlocks the item fields for manual capture.
            TxtCodigoArticulo.Enabled = True
            TxtPrecio.Enabled = True
            txtCantidad.Enabled = True

        End If
    End Sub

    Private Sub TabConsulta_Click(sender As Object, e As EventArgs) Handles TabConsulta.Click

    End Sub

    Private Sub GridArti_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridArti.CellContentClick

    End Sub

    Private Sub txtPorcDescuento_LostFocus(sender As System.Object, e As EventArgs) Handles txtPorcDescuento.LostFocus
        ' A blank discount becomes 0 so the total calculation works with a number.
        If (Len(Trim(txtPorcDescuento.Text)) <= 0) Then
            txtPorcDescuento.Text = 0
        End If
        CalcularTotalArticulo()
    End Sub

    Private Sub txtPrecioLista_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrecioLista.KeyPress
        ' Keystrokes are filtered by Key_NumerosyDecimal.
        Key_NumerosyDecimal(txtPrecioLista, e)
    End Sub

    Private Sub TxtPrecio_KeyPress(sender As Object, e As EventArgs) Handles TxtPrecio.KeyPress
        Key_NumerosyDecimal(TxtPrecio, e)
    End Sub

    Private Sub TxtClienteConsulta_LostFocus(sender As System.Object, e As EventArgs) Handles TxtClienteConsulta.LostFocus
        ' Errors during the lookup are skipped, so the name box receives whatever
        ' Glb_NombreCliente holds afterwards.
        On Error Resume Next
        If TxtClienteConsulta.Text.Trim.Length <= 0 Then
            Exit Sub
        End If
        CLI_SP_TraerDatosxCliente(Trim(TxtClienteConsulta.Text))
        TxtNombreClienteConsulta.Text = Glb_NombreCliente

    End Sub

    Private Sub cboTipoRelacionCFDI_SelectedIndexChanged(sender As System.Object, e As EventArgs) Handles cboTipoRelacionCFDI.SelectedIndexChanged
        ' Type "04" hides the balance and application controls, since that type carries a single
        ' document without amounts; any other type shows them. This happens only once the combo
        ' has items and iOpcCbos is 1.
        If cboTipoRelacionCFDI.Items.Count > 0 And iOpcCbos = 1 Then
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
    ''' Shows the carta porte group and the traslado button only when Glb_Id_Empresa exactly equals
    ''' column 0 of some row returned by EmpresasCartaPorte; otherwise both are hidden.
    ''' </summary>
    Private Sub ValidaEmpresasCartaPorte()
        Dim newOperacionesController As New OperacionesController
        Dim dtEmpresas As DataTable = newOperacionesController.EmpresasCartaPorte()
        For Each renglon As DataRow In dtEmpresas.Rows
            If renglon(0).ToString.Equals(Glb_Id_Empresa) Then

                GroupBoxCartaPorte.Visible = True
                btnGenerarCfdiTraslado.Visible = True
                Exit Sub
            End If
        Next
        GroupBoxCartaPorte.Visible = False
        btnGenerarCfdiTraslado.Visible = False
    End Sub

    ''' <summary>
    ''' Imports a carta porte for the sale in the current grid row. The user picks a JSON file,
    ''' which is deserialized into ObjetoExportacion, and its LlaveGeneradaCartaPorte is sent to
    ''' ImportarCartaPorte along with the company, branch and user.
    ''' </summary>
    Private Sub btnGenerarCfdiTraslado_Click(sender As Object, e As EventArgs) Handles btnGenerarCfdiTraslado.Click
        AccionPedidoVenta = 5
        If Grid.Rows.Count <= 0 Then

            MsgBox("No se ha seleccionado ningún registro al que añadir el complemento", vbExclamation, "Error (Importar)")
            Exit Sub
        End If
        AccionPedidoVenta = 5
        Dim openFileDialog As New OpenFileDialog
        openFileDialog.Filter = "Archivos JSON (*.JSON)|*.json"
        openFileDialog.Multiselect = False

        Dim rutaArchivo As String = String.Empty
        If openFileDialog.ShowDialog() = DialogResult.OK Then
            rutaArchivo = openFileDialog.FileName
        End If

        ' Cancelling the dialog leaves the path empty and ends the import here.
        If String.IsNullOrWhiteSpace(rutaArchivo) Then

            MsgBox("No se seleccionó ningún archivo", vbExclamation, "Error (Importar)")
            Exit Sub
        End If

        Dim contenidoArchivo As String = String.Empty
        Try
            contenidoArchivo = File.ReadAllText(rutaArchivo)
        Catch ex As Exception

            MsgBox("No se pudo leer el archivo: " & ex.Message, vbExclamation, "Error (Importar)")
            Exit Sub
        End Try

        Dim objetoImportado As ObjetoExportacion = Nothing
        Try
            ' If the content deserializes to Nothing, reading LlaveGeneradaCartaPorte below throws
            ' inside the later Try, and its Catch shows the message.
            objetoImportado = JsonConvert.DeserializeObject(Of ObjetoExportacion)(contenidoArchivo)
        Catch ex As Exception

            MsgBox("No se pudo leer el archivo: " & ex.Message, vbExclamation, "Error (Importar)")
            Exit Sub
        End Try

        ' The sale id comes from the ColVenta cell of the row holding the current cell.
        Dim ventaId As String = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString()

        Dim mensaje As String = String.Empty
        Dim newOperacionesController As New OperacionesController
        Try
            ' In both the success and failure branches, the text shown is whatever mensaje holds
            ' after the call.
            If newOperacionesController.ImportarCartaPorte(ventaId, Glb_Id_Empresa, Glb_Id_Sucursal, objetoImportado.LlaveGeneradaCartaPorte, Glb_Usuario, mensaje) Then

                MsgBox(mensaje, vbInformation, "Éxito (Importar)")
            Else

                MsgBox(mensaje, vbExclamation, "Error (Importar)")
            End If
        Catch ex As Exception

            MsgBox(ex.Message, vbExclamation, "Error (Importar")
        End Try
    End Sub

    ''' <summary>
    ''' Re-expresses every detail line at the current rate. The base column precio is divided by the
    ''' rate and never overwritten, so repeated changes do not compound. Example: precio 2000, rate
    ''' 20, quantity 3, 10% discount, 16% IVA, 0% retention gives price 100, amount 300, discount
    ''' 30, IVA 43.2 and subtotal 313.2.
    ''' </summary>
    Sub ActualizaDetalleporCambioMoneda()

        ' This records the currency and rate the lines are now expressed in, which
        ' Validar_CambioMoneda_TC compares against.
        txtMoneda_A.Text = CboMoneda.SelectedValue
        txtTC_A.Text = txtTipoCambio.Text
        ' For MXN the rate box has been forced to 1, so the prices equal precio.
        Dim ldTC As Double = txtTipoCambio.Text
        Dim ldDesc, ldPrecio, ldImporte, ldSuma, ldImpIvarArt, ldPorcRet, ldImpRetArt As Double
        Dim lActualCantidad As Decimal
        Dim Iva As Double = 0
        For Each drDet As DataRow In dtDetallePedidoVta.Rows
            ldPrecio = drDet("precio") / ldTC
            lActualCantidad = CDbl(drDet("cantidad"))
            Iva = drDet("iva")
            ldPorcRet = drDet("ret")

            ldImporte = ldPrecio * lActualCantidad

            'Calculando Decuento

            ldDesc = 0
            If (CDbl(drDet("porcdscto")) > 0) Then
                ldDesc = ldImporte * (CDbl(drDet("porcdscto")) / 100)
            End If

            'calculando Iva
            ldImpIvarArt = ((ldImporte - ldDesc) * (Iva / 100))

            'calculando Retenciones
            ldImpRetArt = ((ldImporte - ldDesc) * (ldPorcRet / 100))

            'Calculando Total por Articulo 

            ldSuma = (ldImporte - ldDesc) + ldImpIvarArt - ldImpRetArt

            ' Each result is stored as text formatted to 4 decimals.
            drDet("preciovta") = FormatNumber(ldPrecio, 4)
            drDet("impiva") = FormatNumber(ldImpIvarArt, 4)
            drDet("importe") = FormatNumber(ldImporte, 4)
            drDet("dscto") = FormatNumber(ldDesc, 4)
            drDet("impret") = FormatNumber(ldImpRetArt, 4)
            drDet("subtotal") = FormatNumber(ldSuma, 4)
            ' AcceptChanges marks the edited rows unchanged, so these recalculations do not show
            ' up as pending row changes.
            dtDetallePedidoVta.AcceptChanges()
        Next

        GridArti.DataSource = dtDetallePedidoVta

        ' Document totals are recomputed from the updated lines.
        TotalesDocumentoVta()

    End Sub

    Private Sub txtTipoCambio_LostFocus(sender As Object, e As EventArgs) Handles txtTipoCambio.LostFocus

        ' A foreign currency may not keep a missing rate or one of 1 or less, and MXN is always
        ' forced to 1.
        If CboMoneda.SelectedValue <> "MXN" And Not (IsNumeric(txtTipoCambio.Text) AndAlso CDbl(txtTipoCambio.Text) > 1) Then
            MsgBox("El Tipo de Cambio para moneda extranjera debera ser mayor a 1", MsgBoxStyle.Exclamation, "Tipo Cambio Incorrecto")
            ' Focus returns to the rate box and the recalculation is skipped until a valid rate is
            ' entered.
            txtTipoCambio.Focus()
            Exit Sub
        End If

        If CboMoneda.SelectedValue = "MXN" Then txtTipoCambio.Text = 1

        ' With the rate validated, Validar_CambioMoneda_TC decides whether the lines need
        ' converting.
        Validar_CambioMoneda_TC()

    End Sub

    Sub Validar_CambioMoneda_TC()

        ' Acts only in modes 1 or 2 and only when there are detail lines. Example: lines converted
        ' to USD at 20 are recalculated when the rate becomes 19.5 or the currency becomes MXN. A
        ' different rate typed while MXN is selected does not trigger a recalculation.
        If CboMoneda.Items.Count > 0 Then
            If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
                If GridArti.Rows.Count > 0 Then
                    ' This recalculates only when the chosen currency differs from txtMoneda_A,
                    ' the currency the lines were last converted to, or a foreign currency's rate
                    ' from txtTC_A, the rate they were converted at.
                    If RTrim(CboMoneda.SelectedValue) <> RTrim(txtMoneda_A.Text) Or (CboMoneda.SelectedValue <> "MXN" And RTrim(txtTipoCambio.Text) <> RTrim(txtTC_A.Text)) Then
                        ActualizaDetalleporCambioMoneda()
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' A currency change only moves focus to the rate box. Leaving that box then runs its LostFocus
    ''' validation and any recalculation.
    ''' </summary>
    Private Sub CboMoneda_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboMoneda.SelectedIndexChanged
        If iOpcCbos = 1 Then
            If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
                txtTipoCambio.Focus()
            End If

        End If

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As EventArgs) Handles Button1.Click

    End Sub

    ''' <summary>
    ''' Delivery addresses can be captured only for documents whose type is PEDIDO_VTA. Quotations
    ''' must be converted first, and any other type is treated as already placed and refused.
    ''' </summary>
    Private Sub btnDomicilioReparto_Click(sender As System.Object, e As EventArgs) Handles btnDomicilioReparto.Click
        Dim resp() As String
        Dim resp2 As String

        If Grid.Rows.Count > 0 Then
            ' Fills the s*Sel variables from the current grid row. An empty client means no usable
            ' row is selected.
            Obtener_InfoMovSel()

            If Len(Trim(sId_ClienteSel)) <= 0 Then
                MsgBox("Selecciona un movimiento para continuar", vbExclamation, "Atencion")
                Exit Sub
            End If

            ' Element 1 of the returned array becomes EstatusPedidoVenta, and element 2 is the
            ' document type text checked below.
            resp = DameEstatusPedidoVenta(sMovimientoSel)
            EstatusPedidoVenta = resp(1)
            resp2 = resp(2)

            If resp2 = "COTIZACION" Then
                MsgBox("El Documento Seleccionado : " & Trim(sMovimientoSel) & " está en estatus cotización. Para capturar la información de entrega, debe de convertirse en pedido", vbCritical, "Estatus Incorrecto")
            Else
                If resp2 = "PEDIDO_VTA" Then
                    FrmSelDomicilioReparto.txtId_Cliente.Text = sId_ClienteSel
                    FrmSelDomicilioReparto.TxtNombreCliente.Text = sNombreClienteSel
                    FrmSelDomicilioReparto.txtId_Sucursal.Text = sId_SucursalSel
                    FrmSelDomicilioReparto.txtMovimiento.Text = sMovimientoSel
                    FrmSelDomicilioReparto.ShowDialog()
                Else
                    MsgBox("El Documento Seleccionado : " & Trim(sMovimientoSel) & " ya fue colocado, no es Posible Modificarlo. Si desea cambiar la información de entrega, notifique al coordinador de ventas de la sucursal", vbCritical, "Estatus Incorrecto")
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Copies the current grid row's cells into the module-level selection variables that other
    ''' handlers read.
    ''' </summary>
    Sub Obtener_InfoMovSel()
        Dim i As Integer
        If Grid.Rows.Count > 0 Then
            i = Grid.CurrentRow.Index
            If i >= 0 Then
                sId_ClienteSel = Grid.Rows(i).Cells("ColCliente").Value
                sRFC_ClienteSel = Grid.Rows(i).Cells("ColRFC").Value
                sNombreClienteSel = Grid.Rows(i).Cells("ColNombreCliente").Value
                sMovimientoSel = Grid.Rows(i).Cells("ColVenta").Value
                sTipoEntregaSel = Grid.Rows(i).Cells("ColEntrega").Value
                sId_SucursalSel = Grid.Rows(i).Cells("ColSucursal").Value
                sTipoDoctoSel = Grid.Rows(i).Cells("ColTipoDocto").Value
                sUUIDSel = Grid.Rows(i).Cells("ColUUID").Value
                sEstatusSel = Grid.Rows(i).Cells("ColEstatus").Value
                dTotalSel = Grid.Rows(i).Cells("ColImporte").Value.ToString.Trim
                ' An empty related-cancellation UUID cell is stored as an empty string.
                If IsNothing(Grid.Rows(i).Cells("ColUUID_RelCANC").Value) Then
                    sUUIDRelCANCSel = ""
                Else
                    sUUIDRelCANCSel = Grid.Rows(i).Cells("ColUUID_RelCANC").Value
                End If
                sCancelableSel = Grid.Rows(i).Cells("ColTipoCanc").Value
                sAcuseCancSel = Grid.Rows(i).Cells("ColAcuseCANC").Value.ToString.Trim
                scMotivoCANC_CFDIsel = Grid.Rows(i).Cells("ColcMotivoCANC").Value.ToString.Trim
                sMotivoCANC_CFDI_sel = Grid.Rows(i).Cells("ColMotivoCANC").Value.ToString.Trim
            End If
        End If

    End Sub

    Private Sub cboTipoDocumento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipoDocumento.SelectedIndexChanged
        ' The document type is passed trimmed and uppercased.
        CambiarBackColorTipoDocto(Trim(UCase(cboTipoDocumento.Text)))
    End Sub

End Class
