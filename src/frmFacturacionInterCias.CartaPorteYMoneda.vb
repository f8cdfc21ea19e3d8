' Handles several invoice-screen actions: it fills the client name when the client field loses
' focus, shows or hides the related-CFDI amount controls by relation type, and shows the transfer
' and carta porte controls only for listed companies. It also imports a carta porte JSON for the
' selected sale and recalculates detail lines when the currency or exchange rate changes. Currency
' flow runs from txtTipoCambio losing focus, to Validar_CambioMoneda_TC, to
' ActualizaDetalleporCambioMoneda and then TotalesDocumentoVta. Obtener_InfoMovSel copies the
' current grid row into form fields that btnDomicilioReparto_Click reads afterwards.
Imports System.Xml.XPath
Imports System.IO
Imports System.Security
Imports System.Web
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Object
Imports System.Data.Common
Imports CrystalDecisions.Shared
Imports ThoughtWorks.QRCode.Codec
Imports Newtonsoft.Json
Imports torreVio.CreacionCartaPorte


Partial Public Class frmFacturacionInterCias
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The name is read from Glb_NombreCliente after the lookup call, so the two calls must stay in
    ''' this order; On Error Resume Next suppresses any failure in either.
    ''' </summary>
    Private Sub TxtClienteConsulta_LostFocus(sender As Object, e As EventArgs) Handles TxtClienteConsulta.LostFocus
        On Error Resume Next
        If TxtClienteConsulta.Text.Trim.Length > 0 Then

            Conexiones.CLI_SP_TraerDatosxCliente(Trim(TxtClienteConsulta.Text))

            TxtNombreClienteConsulta.Text = Glb_NombreCliente

        End If
    End Sub

    Private Sub cboTipoRelacionCFDI_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipoRelacionCFDI.SelectedIndexChanged

        ' Both conditions are evaluated because And does not short-circuit; nothing changes unless
        ' iOpcCbos is 1 and the list is filled.
        If cboTipoRelacionCFDI.Items.Count > 0 And iOpcCbos = 1 Then
            ' Relation type "04" hides the controls for applying an amount against a prior
            ' document, and any other value shows them again.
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
    ''' Shows the carta porte group and transfer button only if the first column of some row in
    ''' EmpresasCartaPorte equals Glb_Id_Empresa as text; an empty table or no match hides both.
    ''' </summary>
    Private Sub ValidaEmpresasCartaPorte()
        Dim pOperaciones As New OperacionesController
        Dim dt As DataTable = pOperaciones.EmpresasCartaPorte

        For Each fila As DataRow In dt.Rows
            If fila.Item(0).ToString.Equals(Glb_Id_Empresa) Then
                GroupBoxCartaPorte.Visible = True
                btnGenerarCfdiTraslado.Visible = True
                Exit Sub
            End If
        Next
        GroupBoxCartaPorte.Visible = False
        btnGenerarCfdiTraslado.Visible = False
    End Sub


    ''' <summary>
    ''' The import goes ahead only with at least one grid row, a chosen .json file, readable text
    ''' and a successful deserialize; each failure shows a message and leaves without calling the
    ''' controller.
    ''' </summary>
    Private Sub btnGenerarCfdiTraslado_Click(sender As Object, e As EventArgs) Handles btnGenerarCfdiTraslado.Click
        AccionPedidoVenta = AccionesFacturasVta.NuevoComplementoCartaPorte

        If Grid.Rows.Count <= 0 Then
            MsgBox("No se ha seleccionado ningún registro al que añadir el complemento", MsgBoxStyle.Exclamation, "Error (Importar)")
            Exit Sub
        End If

        AccionPedidoVenta = AccionesFacturasVta.NuevoComplementoCartaPorte

        Dim ruta As String
        Dim archivo As New OpenFileDialog()
        archivo.Filter = "Archivos JSON (*.JSON)|*.json"
        archivo.Multiselect = False
        ruta = String.Empty

        If archivo.ShowDialog = Windows.Forms.DialogResult.OK Then
            ruta = archivo.FileName
        End If

        If String.IsNullOrWhiteSpace(ruta) Then
            MsgBox("No se seleccionó ningún archivo", MsgBoxStyle.Exclamation, "Error (Importar)")
            Exit Sub
        End If

        Dim Json As String = String.Empty

        Try
            Json = File.ReadAllText(ruta)
        Catch ex As Exception
            MsgBox("No se pudo leer el archivo: " & ex.Message, MsgBoxStyle.Exclamation, "Error (Importar)")
            Exit Sub
        End Try

        Dim jsonImportar As ObjetoExportacion = Nothing
        Try
            ' A file holding only the JSON literal null deserializes to Nothing; reading
            ' LlaveGeneradaCartaPorte then throws inside the Try below and is shown by its Catch.
            jsonImportar = JsonConvert.DeserializeObject(Of ObjetoExportacion)(Json)
        Catch ex As Exception
            MsgBox("No se pudo leer el archivo: " & ex.Message, MsgBoxStyle.Exclamation, "Error (Importar)")
            Exit Sub
        End Try
        ' The sale number comes from the ColVenta cell of the row that holds the current cell.
        Dim pNo_venta As String = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString()
        Dim mensajeRespuesta As String = String.Empty

        Dim pOperaciones As New OperacionesController

        Try
            ' Only LlaveGeneradaCartaPorte is taken from the imported object; the boolean result
            ' picks the message style, and mensajeRespuesta is shown in both cases.
            If pOperaciones.ImportarCartaPorte(pNo_venta, Glb_Id_Empresa, Glb_Id_Sucursal, jsonImportar.LlaveGeneradaCartaPorte, Glb_Usuario, mensajeRespuesta) Then
                MsgBox(mensajeRespuesta, MsgBoxStyle.Information, "Éxito (Importar)")
            Else
                MsgBox(mensajeRespuesta, MsgBoxStyle.Exclamation, "Error (Importar)")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Importar")
        End Try

    End Sub

    Public Sub ActualizaDetalleporCambioMoneda()
        ' Records the currency and rate now applied, so Validar_CambioMoneda_TC does not
        ' recalculate again until one of them changes.
        txtMoneda_A.Text = CboMoneda.SelectedValue
        txtTC_A.Text = txtTipoCambio.Text

        ' CDbl throws on non-numeric text; txtTipoCambio_LostFocus rejects such a rate for foreign
        ' currency and sets 1 for MXN before this runs.
        Dim dTipoCambio As Double = CDbl(txtTipoCambio.Text)
        Dim dImporteIVA As Double
        Dim dImporte As Double
        Dim dPrecio As Double
        Dim dSubTotal As Double
        Dim dDscto As Double
        Dim dImpRet As Double
        Dim dPorcRet As Double
        Dim dCant As Decimal
        Dim dPorcIVA As Double
        For Each renglonDet As System.Data.DataRow In dtDetallePedidoVta.Rows
            ' Price is always recomputed from the stored "precio" column, not from "preciovta", so
            ' repeated recalculations do not compound. Example: precio 200 at rate 20 gives 10;
            ' cantidad 3 gives importe 30; porcdscto 10 gives dscto 3; iva 16 gives 4.32; ret 4
            ' gives 1.08; subtotal 30 - 3 + 4.32 - 1.08 = 30.24.
            dPrecio = renglonDet("precio") / dTipoCambio
            dCant = CDbl(renglonDet("cantidad"))
            dPorcIVA = renglonDet("iva")
            dPorcRet = renglonDet("ret")

            dImporte = dPrecio * dCant

            dDscto = 0
            ' A zero or negative discount percentage leaves the discount at 0.
            If renglonDet("porcdscto") > 0 Then
                dDscto = dImporte * (renglonDet("porcdscto") / 100)
            End If

            dImporteIVA = ((dImporte - dDscto) * (dPorcIVA / 100))

            ' Retention is also taken on the amount after discount.
            dImpRet = (dImporte - dDscto) * (dPorcRet / 100)

            dSubTotal = dImporte - dDscto + dImporteIVA - dImpRet

            ' FormatNumber returns text rounded to four decimals, so the row columns receive
            ' formatted strings, not the raw doubles.
            renglonDet("preciovta") = FormatNumber(dPrecio, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            renglonDet("impiva") = FormatNumber(dImporteIVA, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            renglonDet("importe") = FormatNumber(dImporte, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            renglonDet("dscto") = FormatNumber(dDscto, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            renglonDet("impret") = FormatNumber(dImpRet, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            renglonDet("subtotal") = FormatNumber(dSubTotal, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

            ' Committing after each row leaves every row unchanged in its RowState once the loop
            ' ends.
            dtDetallePedidoVta.AcceptChanges()
        Next
        GridArti.DataSource = dtDetallePedidoVta

        ' The grid is rebound first, then document totals are recomputed from the updated lines.
        TotalesDocumentoVta()
    End Sub

    Private Sub txtTipoCambio_LostFocus(sender As Object, e As EventArgs) Handles txtTipoCambio.LostFocus

        ' A missing or non-numeric rate, or one of 1 or less, is rejected for a foreign currency,
        ' and focus returns to the field without recalculating.
        If CboMoneda.SelectedValue <> "MXN" And Not (IsNumeric(txtTipoCambio.Text) AndAlso CDbl(txtTipoCambio.Text) > 1) Then
            MsgBox("El Tipo de Cambio para moneda extranjera debera ser mayor a 1", MsgBoxStyle.Exclamation, "Tipo Cambio Incorrecto")
            txtTipoCambio.Focus()
            Exit Sub
        Else
            ' For MXN the rate is forced to 1 whatever was typed.
            If CboMoneda.SelectedValue = "MXN" Then
                txtTipoCambio.Text = 1
            End If
        End If
        Validar_CambioMoneda_TC()

    End Sub

    Public Sub Validar_CambioMoneda_TC()

        ' Recalculation runs only when AccionPedidoVenta is 1 or 2, there are detail rows, and the
        ' currency, or the rate of a foreign currency, differs from the one last applied.
        If CboMoneda.Items.Count > 0 AndAlso (AccionPedidoVenta = AccionesFacturasVta.Nueva Or AccionPedidoVenta = AccionesFacturasVta.Modifica) Then
            If GridArti.Rows.Count > 0 Then
                ' RTrim ignores trailing spaces. For MXN only a change of currency triggers
                ' recalculation; for another currency a rate change alone also does. For example,
                ' USD at 18 against a last applied 17.5 recalculates.
                If RTrim(CboMoneda.SelectedValue) <> RTrim(txtMoneda_A.Text) Or (CboMoneda.SelectedValue <> "MXN" And RTrim(txtTipoCambio.Text) <> RTrim(txtTC_A.Text)) Then
                    ActualizaDetalleporCambioMoneda()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Moving focus to the rate field means its LostFocus handler validates and recalculates when
    ''' the user leaves it; the currency change alone does not recalculate.
    ''' </summary>
    Private Sub CboMoneda_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboMoneda.SelectedIndexChanged
        If iOpcCbos = 1 AndAlso (AccionPedidoVenta = AccionesFacturasVta.Nueva Or AccionPedidoVenta = AccionesFacturasVta.Modifica) Then
            txtTipoCambio.Focus()
        End If
    End Sub

    Private Sub btnDomicilioReparto_Click(sender As Object, e As EventArgs) Handles btnDomicilioReparto.Click
        If Grid.Rows.Count > 0 Then

            ' An empty client id after reading the current row is treated as no selection.
            Obtener_InfoMovSel()
            If Len(Trim(Me.sId_ClienteSel)) <= 0 Then
                MsgBox("Selecciona un movimiento para continuar", MsgBoxStyle.Exclamation, "Atencion")
                Exit Sub
            Else

                Dim RsEstatus() As String
                ' Element 1 of the returned array is kept in EstatusPedidoVenta and element 2
                ' decides the branch; only PEDIDO_VTA opens the dialog, and COTIZACION gets its
                ' own message.
                RsEstatus = Conexiones.DameEstatusPedidoVenta(sMovimientoSel)
                EstatusPedidoVenta = RsEstatus(1)
                Dim Estatus As String
                Estatus = RsEstatus(2)

                If Estatus = "COTIZACION" Then
                    MsgBox("El Documento Seleccionado : " & Trim(sMovimientoSel) & " está en estatus cotización. Para capturar la información de entrega, debe de convertirse en pedido", MsgBoxStyle.Critical, "Estatus Incorrecto")
                ElseIf Estatus <> "PEDIDO_VTA" Then
                    MsgBox("El Documento Seleccionado : " & Trim(sMovimientoSel) & " ya fue colocado, no es Posible Modificarlo. Si desea cambiar la información de entrega, notifique al coordinador de ventas de la sucursal", MsgBoxStyle.Critical, "Estatus Incorrecto")
                Else

                    ' The fields are set on the dialog's default instance before ShowDialog, so it
                    ' opens with client, branch and movement already filled.
                    FrmSelDomicilioReparto.txtId_Cliente.Text = sId_ClienteSel
                    FrmSelDomicilioReparto.TxtNombreCliente.Text = sNombreClienteSel
                    FrmSelDomicilioReparto.txtId_Sucursal.Text = sId_SucursalSel
                    FrmSelDomicilioReparto.txtMovimiento.Text = sMovimientoSel

                    FrmSelDomicilioReparto.ShowDialog()

                End If

            End If

        End If
    End Sub
    ''' <summary>
    ''' Copies the current row's cells into form-level fields that other handlers read after calling
    ''' this; with no rows they keep their previous values.
    ''' </summary>
    Public Sub Obtener_InfoMovSel()

        If Grid.Rows.Count > 0 Then

            Dim i As Integer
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
                ' The amount is parsed from trimmed text with CDbl, which throws on empty or
                ' non-numeric text.
                dTotalSel = CDbl(Grid.Rows(i).Cells("ColImporte").Value.ToString.Trim())
                Dim valor As Object
                valor = Grid.Rows(i).Cells("ColUUID_RelCANC").Value

                ' A Nothing value in ColUUID_RelCANC becomes an empty string.
                If IsNothing(valor) Then
                    sUUIDRelCANCSel = ""
                Else
                    sUUIDRelCANCSel = Grid.Rows(i).Cells("ColUUID_RelCANC").Value
                End If

                sCancelableSel = Grid.Rows(i).Cells("ColTipoCanc").Value
                sAcuseCancSel = Grid.Rows(i).Cells("ColAcuseCANC").Value.ToString.Trim()
                scMotivoCANC_CFDIsel = Grid.Rows(i).Cells("ColcMotivoCANC").Value.ToString.Trim()
                sMotivoCANC_CFDI_sel = Grid.Rows(i).Cells("ColMotivoCANC").Value.ToString.Trim()

            End If

        End If
    End Sub
    Private Sub cboTipoDocumento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipoDocumento.SelectedIndexChanged
        ' The text is trimmed and upper-cased so it matches the uppercase cases in
        ' CambiarBackColorTipoDocto.
        CambiarBackColorTipoDocto(Trim(UCase(cboTipoDocumento.Text)))
    End Sub
    Private Sub EnableDiseableTransito()
        On Error Resume Next
        ' Checking the box adds the in-transit quantity to existence and available, and unchecking
        ' subtracts it. The values return to where they were only if txt_EnTransito is unchanged
        ' between toggles, and a parse failure silently skips a line.
        If chkSobrePedido.Checked = True Then
            txt_EnTransito.Enabled = True
            Me.TxtExistencia.Text = Decimal.Add(Decimal.Parse(Me.TxtExistencia.Text), Decimal.Parse(Me.txt_EnTransito.Text))
            Me.txtDisponible.Text = Decimal.Add(Decimal.Parse(Me.txtDisponible.Text), Decimal.Parse(Me.txt_EnTransito.Text))
        Else
            txt_EnTransito.Enabled = False
            Me.TxtExistencia.Text = Decimal.Subtract(Decimal.Parse(Me.TxtExistencia.Text), Decimal.Parse(Me.txt_EnTransito.Text))
            Me.txtDisponible.Text = Decimal.Subtract(Decimal.Parse(Me.txtDisponible.Text), Decimal.Parse(Me.txt_EnTransito.Text))
        End If

    End Sub
    Public Sub CambiarBackColorTipoDocto(ByVal Tipo As String)
        Dim ColorBak As Color
        ' Any other type leaves ColorBak at its default, Color.Empty, which is then assigned to
        ' all three controls.
        Select Case Tipo
            Case "COTIZACION"
                ColorBak = Color.LightYellow
            Case "PEDIDO_VTA"
                ColorBak = Color.Azure
            Case "FACTURA"
                ColorBak = Color.White
        End Select
        FrameVenta.BackColor = ColorBak
        txtRegimenFiscal.BackColor = ColorBak
        txtc_RegimenFiscal.BackColor = ColorBak
    End Sub
    Private Sub cboTipoDocumento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboTipoDocumento.KeyPress
        ' Marking every key press handled blocks typing, so the document type changes only by
        ' picking from the list.
        e.Handled = True
    End Sub
    Private Sub TraerCantidadArticuloenTransito()
        Dim dTransito As Decimal
        Dim _Params_SOFT As New Dictionary(Of String, Object)
        ' The "nameProcedure" entry names the stored procedure for GetConsultaSP, and the other
        ' entries are its parameters, with opcion fixed at 2.
        _Params_SOFT.Add("nameProcedure", "Prov.SPR_TraerPedidosArticuloEnTransito")
        _Params_SOFT.Add("@Empresa", Glb_Id_Empresa)
        _Params_SOFT.Add("@Sucursal", cboSucursal.Text)
        _Params_SOFT.Add("@Movimiento", txtMovimiento.Text)
        _Params_SOFT.Add("@Articulo", TxtCodigoArticulo.Text)
        _Params_SOFT.Add("@opcion", 2)
        _Params_SOFT.Add("@iError", 0)
        _Params_SOFT.Add("@msg", "")
        ' The first cell of the first row is converted through its text to Decimal; an empty
        ' result table throws here.
        dTransito = _ClaseGenerica.GetConsultaSP(_Params_SOFT).Rows(0)(0).ToString
        txt_EnTransito.Text = dTransito
    End Sub

End Class
