' Handles the advance-payment form's CFDI actions: cancelling a stamped document, saving its XML,
' editing the client's fiscal address, choosing related CFDIs, and keeping subtotal, tax and total
' consistent. Cancellation copies the selected grid row into shared Glb_ variables and into
' FrmMsgEstatusCFDI's fields before showing that dialog modally. Related-CFDI selection depends on
' frmSelCFDiaRelacionar leaving its choice in Glb_sUUIDRel and Glb_sCveDocumentoFacturaRel, which
' then become rows of dtRelCfdi. The two filter checkboxes exclude each other and lock the date
' range while either is checked. The amount fields recompute each other through
' CalcularTotalArticulo, but only while iOpcEx1 is 1.
Imports System.Data.SqlClient

Partial Public Class frmAnticipos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gathers the selected row's fiscal data (UUID, issuer and receiver RFC, total, client,
    ''' cancellation reason) into shared globals and the status dialog's fields. Validation happens
    ''' before the dialog opens, so a rejected row leaves the dialog untouched but the globals
    ''' already overwritten.
    ''' </summary>
    Private Sub btnCancelaTimbre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelaTimbre.Click
        ' An empty grid does nothing; with rows present, CurrentRow is assumed to be set.
        If Grid.Rows.Count > 0 Then

            Dim Renglon = Grid.CurrentRow.Index
            If Renglon < 0 Then
                Exit Sub
            End If

            Dim CveDocumento As String = Grid.Rows(Renglon).Cells("ColCve_Documento").Value.ToString.Trim
            Dim sSucursal As String = Grid.Rows(Renglon).Cells("ColSucursal").Value.ToString.Trim

            Glb_UUID_Cfdi = Grid.Rows(Renglon).Cells("ColUUID").Value.ToString.Trim
            Glb_Rfc_R_Cfdi = Grid.Rows(Renglon).Cells("ColRFC").Value.ToString.Trim
            Glb_Rfc_E_Cfdi = Glb_Rfc_Empresa
            Glb_Total_Cfdi = CDbl(Grid.Rows(Renglon).Cells("ColTotal").Value.ToString.Trim)
            Glb_Id_Cliente_Cfdi = Grid.Rows(Renglon).Cells("ColCliente").Value.ToString.Trim
            Glb_Cliente_Cfdi = Grid.Rows(Renglon).Cells("ColNombreCliente").Value.ToString.Trim
            ' This cell can hold Nothing, and calling ToString on it would raise an error, so an
            ' empty string is stored instead.
            If IsNothing(Grid.Rows(Renglon).Cells("ColUUID_RelCANC").Value) = True Then
                Glb_UUID_Rel_CFDI = ""
            Else
                Glb_UUID_Rel_CFDI = Grid.Rows(Renglon).Cells("ColUUID_RelCANC").Value.ToString.Trim
            End If
            Glb_Cve_Documento_Cfdi = Trim(CveDocumento)
            Dim sEstatus As String = Grid.Rows(Renglon).Cells("ColEstatus").Value.ToString.Trim
            ' Read without ToString or Trim, so the cell value is passed through as-is.
            Dim sEsCancelable As String = Grid.Rows(Renglon).Cells("ColTipoCanc").Value
            Dim sEstatusCancelacion As String = Grid.Rows(Renglon).Cells("ColAcuseCANC").Value.ToString.Trim
            Glb_cMotivoCANC_CFDI = Grid.Rows(Renglon).Cells("ColcMotivoCANC").Value.ToString.Trim
            Glb_MotivoCANC_CFDI = Grid.Rows(Renglon).Cells("ColMotivoCANC").Value.ToString.Trim
            ' The lookup's result overrides the grid: index 1 replaces the status read above, and
            ' index 2 holds the document type checked next.
            Dim ArrDatosDocto() As String = DameEstatusCLI_EdoCta(CveDocumento)
            sEstatus = ArrDatosDocto(1)

            ' The type comparison trims and upper-cases first, so " anticipo " passes and any
            ' other type stops here.
            If UCase(Trim(ArrDatosDocto(2))) <> "ANTICIPO" Then
                MsgBox("El documento seleccionado no es valido, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                Exit Sub
            End If
            ' Stops when the row has no UUID, since everything below is built around it.
            If Glb_UUID_Cfdi.TrimEnd.Trim.Length <= 0 Then
                MsgBox("El documento seleccionado tiene timbre Fiscal, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                Exit Sub
            End If
            FrmMsgEstatusCFDI.txtUUID.Text = Glb_UUID_Cfdi
            FrmMsgEstatusCFDI.txtRFC_E.Text = Glb_Rfc_E_Cfdi
            FrmMsgEstatusCFDI.txtRFC_R.Text = Glb_Rfc_R_Cfdi
            FrmMsgEstatusCFDI.txtTotal.Text = Glb_Total_Cfdi
            FrmMsgEstatusCFDI.txt_Id_Sucursal.Text = sSucursal
            FrmMsgEstatusCFDI.txtId_Cliente.Text = Glb_Id_Cliente_Cfdi
            FrmMsgEstatusCFDI.txtCliente.Text = Glb_Cliente_Cfdi
            FrmMsgEstatusCFDI.txtMovimiento.Text = Glb_Cve_Documento_Cfdi
            FrmMsgEstatusCFDI.txtsysEstatus.Text = sEstatus
            ' The dialog is always told the CFDI type is "I" here.
            FrmMsgEstatusCFDI.txtTipoCFDI.Text = "I"
            FrmMsgEstatusCFDI.txtsys_EsCancelable.Text = sEsCancelable
            FrmMsgEstatusCFDI.txtsys_CveMotivoCanc.Text = Glb_cMotivoCANC_CFDI
            FrmMsgEstatusCFDI.txtSys_NuevoCFDI.Text = Glb_UUID_Rel_CFDI
            FrmMsgEstatusCFDI.txtsys_MotivoCanc.Text = Glb_MotivoCANC_CFDI
            ' Modal, so execution resumes only after the dialog closes; the Glb_ values remain set
            ' afterwards.
            FrmMsgEstatusCFDI.ShowDialog()

        End If
    End Sub

    Private Sub chkFactPendTimbrar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFactPendTimbrar.CheckedChanged
        If chkFactPendTimbrar.Checked Then
            ' Unchecking the other box first lets its handler re-enable the dates, and the two
            ' lines below then disable them again; reversing the order would leave the dates
            ' enabled.
            chk_Fact_SinAcuse.Checked = False
            DpFechaIni.Enabled = False
            DpFechaFin.Enabled = False
        Else
            DpFechaIni.Enabled = True
            DpFechaFin.Enabled = True
        End If
    End Sub

    Private Sub chk_Fact_SinAcuse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Fact_SinAcuse.CheckedChanged
        If chk_Fact_SinAcuse.Checked Then
            chkFactPendTimbrar.Checked = False
            DpFechaIni.Enabled = False
            DpFechaFin.Enabled = False
        Else
            DpFechaIni.Enabled = True
            DpFechaFin.Enabled = True
        End If
    End Sub

    Private Sub BtnXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnXML.Click
        Dim CveDocumento As String

        ' CurrentRow is Nothing when no row is selected, which would make Index fail.
        If Grid.CurrentRow Is Nothing Then Exit Sub
        Dim Renglon = Grid.CurrentRow.Index
        If Renglon < 0 Then
            Exit Sub
        End If
        CveDocumento = Grid.Rows(Renglon).Cells("ColCve_Documento").Value
        Dim CveCliente As String = Grid.Rows(Renglon).Cells("ColCliente").Value
        CveDocumento = Grid.Rows(Renglon).Cells("ColCve_Documento").Value

        ' An empty result means nothing is offered for saving.
        Dim CFDIXML As String = DescargarXML(CveDocumento.Trim)

        If Len(CFDIXML) > 0 Then
            With SaveFileDialog1
                .Reset()
                .Filter = "Ficheros de texto (*.xml)|*.xml"
                .FileName = CveDocumento.Trim & ".xml"
                ' Cancelling the save dialog writes nothing. The file name defaults to the
                ' document key plus ".xml".
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' WriteAllText is called with append set to True, so an existing file must be
                    ' removed first or the XML would be added after its old contents.
                    If My.Computer.FileSystem.FileExists(.FileName) Then
                        My.Computer.FileSystem.DeleteFile(.FileName) ' sobreescribir el archivo
                        My.Computer.FileSystem.WriteAllText(.FileName, CFDIXML, True)
                    Else
                        My.Computer.FileSystem.WriteAllText(.FileName, CFDIXML, True)
                    End If
                End If
            End With

        End If
    End Sub

    Private Sub BtnDomicilioF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDomicilioF.Click
        ' Only shows the address panel; the data is written by
        ' btnActualizarDomicilioCliente_Click.
        gBoxDomicilio.Visible = True
    End Sub

    Private Sub btnCancelarDomicilio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelarDomicilio.Click
        gBoxDomicilio.Visible = False
    End Sub

    ''' <summary>
    ''' Writes the panel's address fields to the client row matching the current company and the
    ''' client in TxtCliente. Every value is a parameter, so quotes in the text need no escaping.
    ''' Any error jumps to the message below, with no retry and no rethrow.
    ''' </summary>
    Private Sub btnActualizarDomicilioCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActualizarDomicilioCliente.Click
        On Error GoTo ErrUpdClientes
        Dim Sql As String = ""
        Sql = Sql & " Update clientes "
        Sql = Sql & " set direccion =@direccion,colonia=@colonia,"
        Sql = Sql & " entrecalles=@entrecalles,ciudad =@ciudad,"
        Sql = Sql & " edo =@edo,pais=@pais,cpostal =@cpostal"
        Sql = Sql & " where id_empresa =@id_empresa"
        Sql = Sql & " and id_cliente =@id_cliente"
        ' Runs on the shared connection inside the form's Transa transaction.
        Dim cmduc As New SqlCommand(Sql, Glb_cnnServer(), Transa)
        cmduc.Parameters.AddWithValue("@direccion", txtDirCli.Text.Trim())
        cmduc.Parameters.AddWithValue("@colonia", txtColoniaCli.Text.Trim())
        cmduc.Parameters.AddWithValue("@entrecalles", txtEntreCallesCli.Text.Trim())
        cmduc.Parameters.AddWithValue("@ciudad", txtCiudadCli.Text.Trim())
        cmduc.Parameters.AddWithValue("@edo", CmbEstadocli.Text.Trim())
        cmduc.Parameters.AddWithValue("@pais", CboPaisCli.Text.Trim)
        ' The postal code is upper-cased but, unlike the other fields, not trimmed.
        cmduc.Parameters.AddWithValue("@cpostal", txtCPCli.Text.ToUpper)
        cmduc.Parameters.AddWithValue("@id_empresa", Glb_Id_Empresa)
        cmduc.Parameters.AddWithValue("@id_cliente", TxtCliente.Text.Trim)
        cmduc.ExecuteNonQuery()
        Exit Sub
ErrUpdClientes:
        MsgBox("Error al intentar actualizar domicilio fiscal en Clientes  ", MsgBoxStyle.Critical, "Error en Actualizacion ")
    End Sub

    ''' <summary>
    ''' Works only in modes 1 and 2 of iAccion; the chosen account is read back from
    ''' Glb_CliCtaBancaria after the modal dialog closes.
    ''' </summary>
    Private Sub btnCtaBancaria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If iAccion = 1 Or iAccion = 2 Then
            FrmSelCliCtasBancarias.txtId_Cliente.Text = TxtCliente.Text.Trim
            FrmSelCliCtasBancarias.ShowDialog()
            txtNoCtaPago.Text = Glb_CliCtaBancaria
        End If
    End Sub

    Private Sub btnSelFactura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Any failing statement is skipped silently and execution continues with the next one.
        On Error Resume Next
        If Len(Trim(TxtCliente.Text)) <= 0 Then
            MsgBox("Debes Especificar el Cliente ", MsgBoxStyle.Exclamation, "Cliente no valido")
            Exit Sub
        End If
        ' Unlike btnAdd_Click, this keeps a single related invoice: dtRelCfdi is cleared before
        ' the new row is added. Nothing is added when the dialog returns without a UUID.
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then

            frmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text
            frmSelCFDiaRelacionar.cboSucursal.Text = cboSucursal.Text
            frmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text
            ' SelectedValue is converted with CStr, so the selection dialog receives keys rather
            ' than display text.
            frmSelCFDiaRelacionar.txtMonedaDefault.Text = CStr(CboMoneda.SelectedValue)
            frmSelCFDiaRelacionar.txtSucursalDefault.Text = CStr(cboSucursal.SelectedValue)
            frmSelCFDiaRelacionar.txtTipoDoctoDefault.Text = "FACTURA"
            frmSelCFDiaRelacionar.chkConSaldo.Checked = True
            frmSelCFDiaRelacionar.ShowDialog()

            If Len(Trim(Glb_sUUIDRel)) > 0 Then
                dtRelCfdi.Rows.Clear()
                Dim drRelCfdi As DataRow = dtRelCfdi.NewRow
                'CveDeDocto, CveDocumentoRel, UUIDRel,
                With drRelCfdi
                    ' Column order follows the comment above: current document, related document
                    ' key, related UUID.
                    .Item(0) = txtMovimiento.Text
                    .Item(1) = Glb_sCveDocumentoFacturaRel
                    .Item(2) = Glb_sUUIDRel
                End With
                dtRelCfdi.Rows.Add(drRelCfdi)
            End If
        End If
    End Sub

    Private Sub txtImporte_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImporte.TextChanged
        ' The Focused check stops recursion: CalcularTotalArticulo writes txtTotal, and that
        ' change must not recalculate back into txtImporte.
        If txtImporte.Focused = True Then
            CalcularTotalArticulo(1)
        End If
    End Sub

    Private Sub CboTasaImpArt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboTasaImpArt.LostFocus
        ' Recomputes from the subtotal whenever the tax rate loses focus, keeping the subtotal
        ' fixed.
        CalcularTotalArticulo(1)
    End Sub

    Private Sub txtTotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotal.TextChanged
        If txtTotal.Focused = True Then
            CalcularTotalArticulo(2)
        End If
    End Sub

    ''' <summary>
    ''' Option 1 builds up from the subtotal: 100 at rate 16 gives IVA 16.00 and total 116.00.
    ''' Option 2 works back from the total: 116 at rate 16 gives IVA 116 - 116/1.16 = 16.00 and
    ''' subtotal 100.00. Val takes the leading number of the rate text, so a non-numeric rate counts
    ''' as 0.
    ''' </summary>
    Sub CalcularTotalArticulo(ByVal iOpc As Integer)
        Dim IvaV As Double, ImporteV As Double, IvaR As Double, TotalV As Double

        If iOpcEx1 = 1 Then
            If iOpc = 1 Then
                IvaV = Val(CboTasaImpArt.Text)
                ' Empty or non-numeric text counts as 0, which makes both tax and total 0.00.
                ImporteV = IIf(txtImporte.Text.Trim.Length > 0 And IsNumeric(txtImporte.Text), txtImporte.Text, 0)
                IvaR = (ImporteV * (IvaV / 100))
                TotalV = (ImporteV + IvaR)
                TxtImpIva.Text = FormatNumber(IvaR, 2)
                txtTotal.Text = FormatNumber(TotalV, 2)
            ElseIf iOpc = 2 Then
                IvaV = Val(CboTasaImpArt.Text)
                TotalV = IIf(txtTotal.Text.Trim.Length > 0 And IsNumeric(txtTotal.Text), txtTotal.Text, 0)
                IvaR = (TotalV - (TotalV / (1 + (IvaV / 100))))
                ImporteV = (TotalV - IvaR)
                txtImporte.Text = FormatNumber(ImporteV, 2)
                TxtImpIva.Text = FormatNumber(IvaR, 2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds one related anticipo per call without clearing earlier ones, so repeated picks build a
    ''' list. Nothing is added when the dialog returns an empty UUID.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If Len(Trim(TxtCliente.Text)) <= 0 Then
            MsgBox("Debes Especificar el Cliente ", MsgBoxStyle.Exclamation, "Cliente no valido")
            Exit Sub
        End If

        frmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text
        frmSelCFDiaRelacionar.cboSucursal.Text = cboSucursal.Text
        frmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text
        frmSelCFDiaRelacionar.txtMonedaDefault.Text = CStr(CboMoneda.SelectedValue)
        frmSelCFDiaRelacionar.txtSucursalDefault.Text = CStr(cboSucursal.SelectedValue)
        frmSelCFDiaRelacionar.txtTipoDoctoDefault.Text = "ANTICIPO"
        frmSelCFDiaRelacionar.ShowDialog()
        If Len(Trim(Glb_sUUIDRel)) > 0 Then
            Dim drRelCfdi As DataRow = dtRelCfdi.NewRow
            'CveDeDocto, CveDocumentoRel, UUIDRel,
            With drRelCfdi
                .Item(0) = txtMovimiento.Text
                .Item(1) = Glb_sCveDocumentoFacturaRel
                .Item(2) = Glb_sUUIDRel
            End With
            dtRelCfdi.Rows.Add(drRelCfdi)
            ' Rebinding refreshes the list; DisplayMember and ValueMember name columns of
            ' dtRelCfdi.
            listCfdiRelacionados.DataSource = dtRelCfdi
            listCfdiRelacionados.DisplayMember = "Cve_Documento_Rel"
            listCfdiRelacionados.ValueMember = "UUID_Rel"
        End If
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        If listCfdiRelacionados.Items.Count > 0 Then
            ' The list is bound to dtRelCfdi, so the selected list position matches the table row
            ' that is removed.
            dtRelCfdi.Rows.RemoveAt(listCfdiRelacionados.SelectedIndex)
            listCfdiRelacionados.DataSource = dtRelCfdi
        End If
    End Sub
End Class
