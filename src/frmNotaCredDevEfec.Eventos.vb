Imports System.Data.SqlClient

Partial Public Class frmNotaCredDevEfec
    Inherits System.Windows.Forms.Form

    'Timbrado, XML, filtros y correo de la consulta; domicilio, factura relacionada e importes de la captura

#Region "TAB CONSULTA"
    Private Sub cmdEnviarEmailContactos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarEmailContactos.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        ' EnviarNCR sends the note kept in Cve_DoctoNCR, and only a stamped note (with UUID) is sent.
        Cve_DoctoNCR = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString)
        If Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColUUID").Value.ToString) = "" Then
            MsgBox("Solo se pueden enviar registros timbrados.", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If
        FrmSelContactos.txtCodigoCliProv.Text = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCliente").Value.ToString)
        FrmSelContactos.chkTipo.Checked = True
        FrmSelContactos.ShowDialog()
        ' The contacts dialog hands back the chosen addresses in Glb_ContactosEmail.
        If Glb_ContactosEmail.Count > 0 Then
            EnviarNCR()
        End If
    End Sub

    ''' <summary>
    ''' Only ResetTABS changes the tab: it sets iSelectTab to 1 just before, and the flag is spent on
    ''' that one change, so a click on a tab by the user is cancelled.
    ''' </summary>
    Private Sub SSTab_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles SSTab.Selecting
        If iSelectTab = 1 Then
            e.Cancel = False
            iSelectTab = 0
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub btnTimbrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimbrar.Click
        Dim iRow As Integer

        If Grid.Rows.Count <= 0 Then Exit Sub
        iRow = Grid.CurrentRow.Index
        If iRow < 0 Then Exit Sub

        ' A note with a UUID is already stamped and is not stamped again.
        If Trim(Grid.Rows(iRow).Cells("ColUUID").Value.ToString).Length > 0 Then
            MsgBox("El documento seleccionado ya ha sido timbrado anteriormente, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
            Exit Sub
        End If

        CfdiTimbrar.GeneraXML_NCR_NCAv40(Trim(Grid.Rows(iRow).Cells("ColCve_Documento").Value.ToString), Trim(Grid.Rows(iRow).Cells("ColCliente").Value.ToString), False)
        ' The grid is reloaded so the row shows its UUID, or stays as it was when stamping failed.
        RellenaGrid()
    End Sub

    Private Sub btnCancelaTimbre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelaTimbre.Click
        Dim iRow As Integer
        Dim sCve_Documento As String
        Dim sUUID As String
        Dim aStatus() As String

        If Grid.Rows.Count <= 0 Then Exit Sub
        iRow = Grid.CurrentRow.Index
        If iRow < 0 Then Exit Sub

        sCve_Documento = Trim(Grid.Rows(iRow).Cells("ColCve_Documento").Value.ToString)
        sUUID = Trim(Grid.Rows(iRow).Cells("ColUUID").Value.ToString)

        ' CancelacionFiscalV4 reads the receiver, total, kind and reason of the CFDI from these
        ' globals.
        Glb_Rfc_R_Cfdi = Trim(Grid.Rows(iRow).Cells("ColRFC").Value.ToString)
        Glb_Total_Cfdi = CDbl(Grid.Rows(iRow).Cells("ColTotal").Value)
        Glb_cMotivoCANC_CFDI = Trim(Grid.Rows(iRow).Cells("ColcMotivoCANC").Value.ToString)
        Glb_Tipo_Cfdi = "E"

        ' The stamp is cancelled only for a note already cancelled in the system; any other status
        ' only reloads the grid.
        aStatus = DameEstatusCLI_EdoCta(sCve_Documento)
        If UCase(Trim(aStatus(1))) = "CANCELADO" Then
            If sUUID.Length <= 0 Then
                MsgBox("El documento seleccionado no tiene timbre fiscal, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
            ElseIf Len(Trim(Glb_cMotivoCANC_CFDI)) <= 0 Then
                MsgBox("El Motivo de Cancelacion no es valido", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                Exit Sub
            Else
                ' Reason 01 (issued with errors) needs the UUID of the CFDI that replaces this one.
                Glb_UUID_Rel_CFDI = ""
                If Glb_cMotivoCANC_CFDI = "01" Then
                    Glb_UUID_Rel_CFDI = Trim(Grid.Rows(iRow).Cells("ColUUID_RelCANC").Value.ToString)
                    If Len(Glb_UUID_Rel_CFDI) <= 0 Then
                        MsgBox("El UUID Relacionado del nuevo CFDI no es Valido para el motivo de Cancelacion 01 Comprobante Emitido con Errores con Relacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                        Exit Sub
                    End If
                End If
                ' An acknowledgement already stored means the stamp was cancelled before.
                If Trim(Grid.Rows(iRow).Cells("ColAcuseCANC").Value.ToString).Length > 0 Then
                    MsgBox("El documento seleccionado ya tiene una cancelacion fiscal, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                Else
                    CfdiTimbrar.CancelacionFiscalV4(False, sCve_Documento, sUUID)
                End If
            End If
        End If
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' The two filters exclude each other, and either one replaces the date range (EstableceSql
    ''' then lists matching notes of any date).
    ''' </summary>
    Private Sub chkFactPendTimbrar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFactPendTimbrar.CheckedChanged
        If chkFactPendTimbrar.Checked Then chk_Fact_SinAcuse.Checked = False
        DpFechaIni.Enabled = Not (chkFactPendTimbrar.Checked Or chk_Fact_SinAcuse.Checked)
        DpFechaFin.Enabled = DpFechaIni.Enabled
    End Sub

    Private Sub chk_Fact_SinAcuse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Fact_SinAcuse.CheckedChanged
        If chk_Fact_SinAcuse.Checked Then chkFactPendTimbrar.Checked = False
        DpFechaIni.Enabled = Not (chkFactPendTimbrar.Checked Or chk_Fact_SinAcuse.Checked)
        DpFechaFin.Enabled = DpFechaIni.Enabled
    End Sub

    Private Sub BtnXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnXML.Click
        Dim iRow As Integer
        Dim sCve_Documento As String
        Dim sXML As String

        If Grid.Rows.Count <= 0 Then Exit Sub
        iRow = Grid.CurrentRow.Index
        If iRow < 0 Then Exit Sub

        sCve_Documento = Trim(Grid.Rows(iRow).Cells("ColCve_Documento").Value.ToString)
        sXML = CfdiTimbrar.DescargarXML(sCve_Documento)
        ' An empty download has already been reported by DescargarXML, so no file is offered.
        If Len(sXML) <= 0 Then Exit Sub

        With SaveFileDialog1
            .Reset()
            .Filter = "Ficheros de texto (*.xml)|*.xml"
            .FileName = sCve_Documento & ".xml"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' WriteAllText appends, so an older file of that name is deleted first.
                If My.Computer.FileSystem.FileExists(.FileName) Then My.Computer.FileSystem.DeleteFile(.FileName)
                My.Computer.FileSystem.WriteAllText(.FileName, sXML, True)
            End If
        End With
    End Sub
#End Region

#Region "TAB CAPTURA"
    Private Sub BtnDomicilioF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDomicilioF.Click
        gBoxDomicilio.Visible = True
    End Sub

    Private Sub btnCancelarDomicilio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelarDomicilio.Click
        gBoxDomicilio.Visible = False
    End Sub

    ''' <summary>
    ''' Writes the fiscal address of the panel on the customer of the note (Clientes, by the id in
    ''' TxtCliente). Any failure shows one generic message.
    ''' </summary>
    Private Sub btnActualizarDomicilioCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActualizarDomicilioCliente.Click
        On Error GoTo hayerror
        Dim Sqlst As String = ""
        Dim ActualizaCliente As SqlCommand

        Sqlst += " Update clientes "
        Sqlst += " set direccion =@direccion,colonia=@colonia,entrecalles=@entrecalles,ciudad =@ciudad,edo=@edo,pais=@pais,cpostal =@cpostal"
        Sqlst += " where id_cliente =@id_cliente"

        ' Transa is given so the command joins a transaction left open on the shared connection.
        ActualizaCliente = New SqlCommand(Sqlst, Conexiones.Glb_cnnServer, Transa)
        ActualizaCliente.Parameters.AddWithValue("@direccion", txtDirCli.Text.Trim)
        ActualizaCliente.Parameters.AddWithValue("@colonia", txtColoniaCli.Text.Trim)
        ActualizaCliente.Parameters.AddWithValue("@entrecalles", txtEntreCallesCli.Text.Trim)
        ActualizaCliente.Parameters.AddWithValue("@ciudad", txtCiudadCli.Text.Trim)
        ActualizaCliente.Parameters.AddWithValue("@edo", CmbEstadocli.Text.Trim)
        ActualizaCliente.Parameters.AddWithValue("@pais", CboPaisCli.Text.Trim)
        ActualizaCliente.Parameters.AddWithValue("@cpostal", txtCPCli.Text.ToUpper)
        ActualizaCliente.Parameters.AddWithValue("@id_cliente", TxtCliente.Text.Trim)
        ActualizaCliente.ExecuteNonQuery()
        Exit Sub

hayerror:
        MsgBox("Error al intentar actualizar domicilio fiscal en Clientes  ", MsgBoxStyle.Critical, "Error en Actualizacion ")
    End Sub

    Private Sub btnSelFactura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelFactura.Click
        On Error Resume Next
        If Len(Trim(TxtCliente.Text)) <= 0 Then
            MsgBox("Debes Especificar el Cliente ", MsgBoxStyle.Exclamation, "Cliente no valido")
            Exit Sub
        End If

        ' An invoice is related only while a note is captured (1) or modified (2).
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
            frmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text
            frmSelCFDiaRelacionar.cboSucursal.Text = cboSucursal.Text
            frmSelCFDiaRelacionar.txtMonedaDefault.Text = CboMoneda.SelectedValue
            frmSelCFDiaRelacionar.txtSucursalDefault.Text = cboSucursal.SelectedValue
            ' The quotes are part of the list of comprobante kinds the picker takes.
            frmSelCFDiaRelacionar.txt_c_TipoComprobante.Text = "'I'"
            frmSelCFDiaRelacionar.txtTipoDoctoDefault.Text = "FACTURA"
            frmSelCFDiaRelacionar.chkConSaldo.Checked = True
            frmSelCFDiaRelacionar.ShowDialog()

            ' The picker hands back the invoice in globals; an empty key means none was chosen and
            ' the related invoice stays as it was.
            If Len(Trim(Glb_sCveDocumentoFacturaRel)) > 0 Then
                txtMovimientoFactura.Text = Glb_sCveDocumentoFacturaRel
                txtUUIDFact.Text = Glb_sUUIDRel
                CargaFactura()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Brings series, folio, bank account, payment form, currency, rate and seller of the related
    ''' invoice (txtMovimientoFactura). iOpcEx1 becomes 1 only when the invoice is found, and the
    ''' amounts are recalculated only then.
    ''' </summary>
    Private Sub CargaFactura()
        Dim Sqlst As String = ""
        Dim BuscarFactura As SqlCommand
        Dim BuscarFacturaReader As SqlDataReader

        On Error GoTo hayerror
        iOpcEx1 = 0

        Sqlst += " Select Coalesce(SerieFiscal,'') as SerieFiscal, Numero as Folio, Coalesce(NoCtaPago,'') as NoCtaPago,"
        Sqlst += " Coalesce(c_FormaPago,'99') as c_FormaPago, Coalesce(c_Moneda,'MXN') as c_Moneda, tcambio, id_sucursal, id_vendedor"
        Sqlst += " From CLI_EdoCta"
        Sqlst += " Where Id_Empresa = @Id_Empresa And rtrim(Cve_Documento) = @Cve_Documento"

        BuscarFactura = New SqlCommand(Sqlst, Conexiones.Glb_cnnServer)
        BuscarFactura.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa.Trim)
        BuscarFactura.Parameters.AddWithValue("@Cve_Documento", Trim(txtMovimientoFactura.Text))
        BuscarFacturaReader = BuscarFactura.ExecuteReader
        If BuscarFacturaReader.HasRows Then
            While BuscarFacturaReader.Read
                txtSerieFactura.Text = Trim(CStr(BuscarFacturaReader.Item("SerieFiscal")))
                txtFolioFactura.Text = Trim(CStr(BuscarFacturaReader.Item("Folio")))
                txtCtaBancaria.Text = Trim(CStr(BuscarFacturaReader.Item("NoCtaPago")))
                CboFormaPago.SelectedValue = Trim(CStr(BuscarFacturaReader.Item("c_FormaPago")))
                CboMoneda.SelectedValue = Trim(CStr(BuscarFacturaReader.Item("c_Moneda")))
                txtTipoCambio.Text = Trim(CStr(BuscarFacturaReader.Item("tcambio")))
                ' The seller list is refilled for the customer and the invoice's branch before the
                ' invoice's seller is selected, as TraerDatosDocto does.
                Conexiones.pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(CStr(BuscarFacturaReader.Item("id_sucursal"))))
                CboVendedor.SelectedValue = BuscarFacturaReader.Item("id_vendedor")
            End While
            iOpcEx1 = 1
        End If
        BuscarFacturaReader.Close()
        BuscarFacturaReader = Nothing
        Exit Sub

hayerror:
        If BuscarFacturaReader IsNot Nothing Then BuscarFacturaReader.Close()
        BuscarFacturaReader = Nothing
        MsgBox(Err.Description, , "Error ( CargaFactura )")
    End Sub

    Private Sub txtImporte_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImporte.TextChanged
        ' Only typing recalculates: the amounts that CalcularTotalArticulo writes do not start it
        ' again.
        If txtImporte.Focused Then CalcularTotalArticulo(1)
    End Sub

    Private Sub txtTotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotal.TextChanged
        If txtTotal.Focused Then CalcularTotalArticulo(2)
    End Sub

    Private Sub CboTasaImpArt_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboTasaImpArt.LostFocus
        CalcularTotalArticulo(1)
    End Sub

    Private Sub CboTasaImpArtR_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboTasaImpArtR.LostFocus
        CalcularTotalArticulo(1)
    End Sub

    ''' <summary>
    ''' With iOpc 1 the subtotal typed in txtImporte gives IVA at the rate of CboTasaImpArt and the
    ''' withholding at the rate of CboTasaImpArtR, both in percent: 500 at 16 gives IVA 80.00 and a
    ''' total of 580.00. Nothing is calculated while iOpcEx1 is not 1 (a related invoice not found).
    ''' </summary>
    Sub CalcularTotalArticulo(ByVal iOpc As Integer)
        Dim dImporte As Double
        Dim dIva As Double
        Dim dRetencion As Double

        If iOpcEx1 <> 1 Then Exit Sub
        If iOpc = 1 Then
            ' Val reads the leading number of the rate text, so "16" and "16%" both give 16.
            dImporte = IIf(txtImporte.Text.Trim.Length > 0 And IsNumeric(txtImporte.Text), txtImporte.Text, 0)
            dIva = dImporte * (Val(CboTasaImpArt.Text) / 100)
            dRetencion = dImporte * (Val(CboTasaImpArtR.Text) / 100)

            TxtImpIva.Text = FormatNumber(dIva, 2)
            txtRetencion.Text = FormatNumber(dRetencion, 2)
            txtTotal.Text = FormatNumber(dImporte + dIva - dRetencion, 2)
        End If
    End Sub
#End Region

End Class
