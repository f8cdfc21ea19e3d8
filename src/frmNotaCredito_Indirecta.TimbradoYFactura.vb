' Handles the grid and capture screen for credit notes. Grid buttons read the current row's
' document key, client and UUID columns, then stamp, cancel, email or download that document
' through CfdiTimbrar and related dialogs. Results from the pick dialogs come back through shared
' globals such as Glb_ContactosEmail, Glb_sUUIDRel and Glb_CliCtaBancaria. Choosing a related
' invoice loads its data through CargaFactura. CargaFactura also sets iOpcEx1, which gates the tax
' and total recalculation, so totals stay untouched until an invoice has loaded.
Partial Public Class frmNotaCredito_Indirecta
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes the document status through Conexiones.DameEstatusCLI_EdoCta, then opens the
    ''' contact picker prefilled with the row's client. EnviarNCR runs only if the picker left at
    ''' least one entry in Glb_ContactosEmail.
    ''' </summary>
    Private Sub cmdEnviarEmailContactos_Click(sender As System.Object, e As System.EventArgs) Handles cmdEnviarEmailContactos.Click
        ' An empty grid stops here, before any cell is read.
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If
        ' The key goes into the form-level Cve_DoctoNCR rather than a local, so it outlives this
        ' handler.
        Cve_DoctoNCR = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString
        Conexiones.DameEstatusCLI_EdoCta(Cve_DoctoNCR)
        Dim sIdCliProv As String = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCliente").Value.ToString
        ' A blank UUID cell means the note was never stamped, and such rows are refused.
        If Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColUUID").Value.ToString <> "" Then 'tiene que estar timbrado
            FrmSelContactos.txtCodigoCliProv.Text = sIdCliProv.ToString.Trim
            FrmSelContactos.chkTipo.Checked = True
            FrmSelContactos.ShowDialog()
            If Glb_ContactosEmail.Count > 0 Then
                EnviarNCR()
            End If
        Else
            MsgBox("Solo se pueden enviar registros timbrados.", vbInformation, "Error")
        End If
    End Sub
    ''' <summary>
    ''' The user cannot switch tabs by clicking. A switch passes only after code sets iSelectTab to
    ''' 1, and the flag drops back to 0 so the next attempt is blocked again.
    ''' </summary>
    Private Sub SSTab_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles SSTab.Selecting
        If Me.iSelectTab = 1 Then
            e.Cancel = False
            Me.iSelectTab = 0
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Stamps the selected document with False as the third argument, then reloads the grid through
    ''' RellenaGrid so the new UUID shows.
    ''' </summary>
    Private Sub btnTimbrar_Click(sender As System.Object, e As System.EventArgs) Handles btnTimbrar.Click
        If Grid.Rows.Count > 0 Then
            Dim ifilaSel As Integer = Grid.CurrentRow.Index
            Dim sCve_Doc As String
            Dim sCve_Cliente As String
            If ifilaSel >= 0 Then
                sCve_Doc = Grid.Rows(ifilaSel).Cells("ColCve_Documento").Value.ToString.Trim
                sCve_Cliente = Grid.Rows(ifilaSel).Cells("ColCliente").Value.ToString.Trim
                ' A row that already has a UUID is never stamped a second time.
                If Grid.Rows(ifilaSel).Cells("ColUUID").Value.ToString.Trim.TrimEnd.Trim.Length > 0 Then
                    MsgBox("El documento seleccionado ya ha sido timbrado anteriormente, favor de revizar su informacion", vbExclamation, "Operacion Cancelada")
                    Exit Sub
                End If
                CfdiTimbrar.GeneraXML_NCR_NCAv40(sCve_Doc, sCve_Cliente, False)
                Call RellenaGrid()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancelling requires a UUID and an empty cancellation acuse.
    ''' </summary>
    Private Sub btnCancelaTimbre_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelaTimbre.Click
        If Grid.Rows.Count > 0 Then
            Dim strUUID As String = ""
            Dim strAcuse As String = ""
            Dim ifilaSel As Integer = Grid.CurrentRow.Index
            Dim sCve_Doc As String
            Dim sCve_Cliente As String

            If ifilaSel >= 0 Then
                sCve_Doc = Grid.Rows(ifilaSel).Cells("ColCve_Documento").Value.ToString.Trim
                sCve_Cliente = Grid.Rows(ifilaSel).Cells("ColCliente").Value.ToString.Trim

                strUUID = Grid.Rows(ifilaSel).Cells("ColUUID").Value.ToString.Trim
                strAcuse = Grid.Rows(ifilaSel).Cells("ColAcuseCANC").Value.ToString.Trim
                ' The RFC, the total and the type "E" are written to shared globals before the
                ' checks below. They stay set even when a check then aborts.
                Glb_Rfc_R_Cfdi = Grid.Rows(ifilaSel).Cells("ColRFC").Value.ToString.Trim
                ' CDbl parses the cell text with the current culture, so "1234.50" becomes 1234.5
                ' where the decimal separator is a dot.
                Glb_Total_Cfdi = CDbl(Grid.Rows(ifilaSel).Cells("ColTotal").Value.ToString.Trim)
                Glb_Tipo_Cfdi = "E"

                If strUUID.TrimEnd.Trim.Length > 0 Then
                    ' The UUID is tested first and the acuse second, so a row with both is
                    ' reported as already cancelled.
                    If strAcuse.TrimEnd.Trim.Length > 0 Then
                        MsgBox("El documento seleccionado ya tiene una cancelacion fiscal, favor de revizar su informacion", vbExclamation, "Operacion Cancelada")
                        Exit Sub
                    End If
                    CfdiTimbrar.CancelacionFiscalV4(False, sCve_Doc.Trim, strUUID)
                Else
                    MsgBox("El documento seleccionado no tiene timbre fiscal, favor de revizar su informacion", vbExclamation, "Operacion Cancelada")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' This box and chk_Fact_SinAcuse are mutually exclusive, and while either is checked the date
    ''' range is disabled.
    ''' </summary>
    Private Sub chkFactPendTimbrar_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkFactPendTimbrar.CheckedChanged

        If chkFactPendTimbrar.Checked = True Then
            ' The uncheck comes before disabling the pickers because it can fire the other box's
            ' handler, whose Else branch re-enables them. The lines after it leave the pickers
            ' disabled.
            chk_Fact_SinAcuse.Checked = 0
            DpFechaIni.Enabled = 0
            DpFechaFin.Enabled = 0
        Else
            DpFechaIni.Enabled = 1
            DpFechaFin.Enabled = 1
        End If
    End Sub

    Private Sub chk_Fact_SinAcuse_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_Fact_SinAcuse.CheckedChanged

        If chk_Fact_SinAcuse.Checked = True Then
            ' Mirrors the other handler: the uncheck may re-enable the dates through that handler,
            ' and the two lines below then disable them again.
            chkFactPendTimbrar.Checked = 0
            DpFechaIni.Enabled = 0
            DpFechaFin.Enabled = 0
        Else
            DpFechaIni.Enabled = 1
            DpFechaFin.Enabled = 1
        End If
    End Sub

    ''' <summary>
    ''' Fetches the stored XML for the selected document. Only a non-empty result opens the save
    ''' dialog, with a default file name of the document key plus ".xml".
    ''' </summary>
    Private Sub BtnXML_Click(sender As System.Object, e As System.EventArgs) Handles BtnXML.Click
        If Grid.Rows.Count > 0 Then
            Dim ifilaSel As Integer = Grid.CurrentRow.Index
            Dim sCve_Doc As String
            Dim sCve_Cliente As String
            If ifilaSel >= 0 Then
                sCve_Doc = Grid.Rows(ifilaSel).Cells("ColCve_Documento").Value
                sCve_Cliente = Grid.Rows(ifilaSel).Cells("ColCliente").Value
                sCve_Doc = Grid.Rows(ifilaSel).Cells("ColCve_Documento").Value
                Dim strXMLOriginal As String = CfdiTimbrar.DescargarXML(sCve_Doc.Trim)
                If Len(strXMLOriginal) > 0 Then
                    With SaveFileDialog1
                        .Reset()
                        .Filter = "Ficheros de texto (*.xml)|*.xml"
                        .FileName = sCve_Doc.Trim & ".xml"
                        If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                            ' An existing file is deleted first because WriteAllText with append
                            ' set to True would otherwise add to its old content.
                            If My.Computer.FileSystem.FileExists(.FileName) Then
                                My.Computer.FileSystem.DeleteFile(.FileName)
                                My.Computer.FileSystem.WriteAllText(.FileName, strXMLOriginal, True)
                            Else
                                My.Computer.FileSystem.WriteAllText(.FileName, strXMLOriginal, True)
                            End If
                        End If
                    End With

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the address panel. btnCancelarDomicilio hides it, and btnActualizarDomicilioCliente
    ''' saves its fields.
    ''' </summary>
    Private Sub BtnDomicilioF_Click(sender As System.Object, e As System.EventArgs) Handles BtnDomicilioF.Click
        gBoxDomicilio.Visible = True
    End Sub

    Private Sub btnCancelarDomicilio_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelarDomicilio.Click
        gBoxDomicilio.Visible = False
    End Sub
    ''' <summary>
    ''' Writes the panel fields to the clientes row whose id is in TxtCliente. The postal code is
    ''' upper-cased but not trimmed, unlike the other fields. Any error jumps to catcherror and
    ''' shows one generic message.
    ''' </summary>
    Private Sub btnActualizarDomicilioCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActualizarDomicilioCliente.Click
        On Error GoTo catcherror
        Dim sSQL As String = ""
        sSQL &= " Update clientes "
        sSQL &= " set direccion =@direccion,colonia=@colonia,entrecalles=@entrecalles,ciudad =@ciudad,edo=@edo,pais=@pais,cpostal =@cpostal"
        sSQL &= " where id_cliente =@id_cliente"
        ' The command runs on the shared connection inside Transa, and this method neither commits
        ' nor rolls back that transaction.
        Dim cmdSql As New SqlClient.SqlCommand(sSQL, Conexiones.Glb_cnnServer, Transa)
        cmdSql.Parameters.AddWithValue("@direccion", txtDirCli.Text.Trim)
        cmdSql.Parameters.AddWithValue("@colonia", txtColoniaCli.Text.Trim)
        cmdSql.Parameters.AddWithValue("@entrecalles", txtEntreCallesCli.Text.Trim)
        cmdSql.Parameters.AddWithValue("@ciudad", txtCiudadCli.Text.Trim)
        cmdSql.Parameters.AddWithValue("@edo", CmbEstadocli.Text.Trim)
        cmdSql.Parameters.AddWithValue("@pais", CboPaisCli.Text.Trim)
        cmdSql.Parameters.AddWithValue("@cpostal", txtCPCli.Text.ToUpper)
        cmdSql.Parameters.AddWithValue("@id_cliente", TxtCliente.Text.Trim)
        cmdSql.ExecuteNonQuery()

        Exit Sub
catcherror:
        MsgBox("Error al intentar actualizar domicilio fiscal en Clientes  ", MsgBoxStyle.Critical, "Error en Actualizacion ")

    End Sub
    ''' <summary>
    ''' Only iAccion 1 or 2 opens the account picker, and the chosen account comes back through
    ''' Glb_CliCtaBancaria.
    ''' </summary>
    Private Sub btnCtaBancaria_Click(sender As System.Object, e As System.EventArgs)
        If iAccion = 1 Or iAccion = 2 Then   'Nueva Captura de Notas
            FrmSelCliCtasBancarias.txtId_Cliente.Text = TxtCliente.Text.Trim
            FrmSelCliCtasBancarias.ShowDialog()
            txtCtaBancaria.Text = Glb_CliCtaBancaria
        End If
    End Sub

    ''' <summary>
    ''' Selects a vendor in CboVendedor. If the bound list lacks that id, the method adds an (id,
    ''' name) row and selects it again. On Error Resume Next makes any failing step silently
    ''' continue, and a blank id exits at once.
    ''' </summary>
    Private Sub SeleccionaVendedorCaptura(sIdVendedor As String, Optional sNombre As String = "")
        On Error Resume Next
        sIdVendedor = Trim(sIdVendedor)
        If Len(sIdVendedor) <= 0 Then Exit Sub

        CboVendedor.SelectedValue = sIdVendedor
        ' SelectedValue stays Nothing or unchanged when the id is absent from the list, which is
        ' what sends control into the add path.
        If CboVendedor.SelectedValue Is Nothing OrElse Trim(CboVendedor.SelectedValue.ToString) <> sIdVendedor Then
            Dim dt As DataTable = TryCast(CboVendedor.DataSource, DataTable)
            If dt Is Nothing Then Exit Sub

            If Len(Trim(sNombre)) <= 0 Then
                ' With no name passed, the name is looked up in Vendedores for the current
                ' company, and a missing vendor yields an empty string.
                Dim cmd As New SqlClient.SqlCommand("Select Coalesce(nombre,'') From Vendedores Where id_empresa=@id_empresa And id_vendedor=@id_vendedor", Conexiones.Glb_cnnServer)
                cmd.Parameters.AddWithValue("@id_empresa", Glb_Id_Empresa.Trim)
                cmd.Parameters.AddWithValue("@id_vendedor", sIdVendedor)
                sNombre = Convert.ToString(cmd.ExecuteScalar())
                cmd = Nothing
            End If
            ' A vendor with no name is never added, so the combo keeps its previous state.
            If Len(Trim(sNombre)) <= 0 Then Exit Sub

            ' The row is built positionally: the id goes in the first column and the name in the
            ' second. For example, id "V01" with name "ABC" adds ("V01", "ABC").
            dt.Rows.Add(sIdVendedor, Trim(sNombre))
            CboVendedor.SelectedValue = sIdVendedor
        End If
    End Sub

    ''' <summary>
    ''' Loads the related invoice by its trimmed key for the current company and fills folio,
    ''' series, account, payment form, currency and exchange rate. It also refills and selects the
    ''' vendor, and keeps the client's term and price list.
    ''' </summary>
    Sub CargaFactura() 'carga datos de la Factura
        On Error GoTo merror
        ' Resetting iOpcEx1 to 0 blocks CalcularTotalArticulo until a matching row is found at the
        ' end.
        iOpcEx1 = 0
        Dim sSQL As String = ""
        sSQL &= " Select V.cve_documento movimiento,V.id_sucursal, "
        sSQL &= " Coalesce(SerieFiscal,'') as SerieFiscal,    "
        sSQL &= " V.Numero Folio,    "
        sSQL &= "Coalesce(V.NoCtaPago,'') NoCtaPago,      "
        sSQL &= " V.tipodoc tipodocto,      "
        sSQL &= " V.concepto,       "
        ' A null payment form becomes '99' and a null currency becomes 'MXN'.
        sSQL &= " Coalesce(V.c_FormaPago,'99') as c_FormaPago,Coalesce(V.c_Moneda,'MXN') as c_Moneda,"
        sSQL &= " V.tcambio,        "
        sSQL &= " V.sEstatus Estatus,        "
        sSQL &= " V.Id_Vendedor,    "
        ' saldoactual sums SaldoDocto over the client's documents in the same currency with status
        ' 'ACTUALIZAD', and is 0 when none match.
        sSQL &= " (Select CoalEsce(Sum(d.SaldoDocto),0)  "
        sSQL &= " From CLI_EdoCta d where d.id_cliente = C.id_cliente "
        sSQL &= " And d.moneda =V.moneda and d.sEstatus='ACTUALIZAD') as saldoactual,"
        sSQL &= " CoalEsce(c.plazo,0) as plazocli,"
        sSQL &= " CoalEsce(c.limitecredito,0) as limite ,"
        sSQL &= " CoalEsce(c.id_precio,0) as id_precio "
        ' The company filter sits in the JOIN condition on V, so rows from other companies never
        ' match.
        sSQL &= " From  Cli_edocta V INNER JOIN Clientes C ON V.ID_EMPRESA=@id_empresa "
        sSQL &= " AND V.id_Cliente = C.id_Cliente "
        sSQL &= " WHERE rtrim(V.Cve_Documento)= @cve_documento   "
        Dim cmd As New SqlClient.SqlCommand(sSQL, Conexiones.Glb_cnnServer)
        cmd.Parameters.AddWithValue("@id_empresa", Glb_Id_Empresa.Trim)
        cmd.Parameters.AddWithValue("@cve_documento", Trim(txtMovimientoFactura.Text))
        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        If dr.HasRows Then
            While dr.Read
                txtFolioFactura.Text = Trim(dr!Folio)
                txtSerieFactura.Text = dr!SerieFiscal.ToString.Trim
                ' A client code of "000000" sets iCambiaCliente to 1, and any other code leaves it
                ' as it was.
                If TxtCliente.Text.Trim = "000000" Then iCambiaCliente = 1

                txtCtaBancaria.Text = Trim(dr!NoCtaPago)
                CboFormaPago.SelectedValue = dr!c_FormaPago
                CboMoneda.SelectedValue = Trim(dr!c_Moneda)
                txtTipoCambio.Text = Trim(dr!tcambio)
                ' The vendor list is rebuilt for this client and the invoice's branch before the
                ' invoice's vendor is selected in it.
                Conexiones.pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(dr!id_sucursal))
                SeleccionaVendedorCaptura(dr!id_vendedor.ToString, "")
                iPlazo = Val(dr!PlazoCli)
                iPrecioxCliente = Val(dr!id_precio)
            End While

            iOpcEx1 = 1
        End If
        dr.Close()
        dr = Nothing
        Exit Sub
' The error path closes the reader if it is open and shows the error text. iOpcEx1 stays 0 in that
' case.
merror:
        If Not dr Is Nothing Then
            If Not dr.IsClosed Then dr.Close()
        End If
        dr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerDatosDevolucion )")
    End Sub
    ''' <summary>
    ''' Needs a client and AccionPedidoVenta 1 or 2. The picker is filtered to 'I'-type FACTURA
    ''' documents with a balance, in the client's currency and branch. On Error Resume Next lets a
    ''' failing step fall through to the next one.
    ''' </summary>
    Private Sub btnSelFactura_Click(sender As System.Object, e As System.EventArgs) Handles btnSelFactura.Click
        On Error Resume Next
        If Len(Trim(TxtCliente.Text)) <= 0 Then
            MsgBox("Debes Especificar el Cliente ", vbExclamation, "Cliente no valido")
            Exit Sub
        End If
        If Me.AccionPedidoVenta = 1 Or Me.AccionPedidoVenta = 2 Then
            frmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text
            frmSelCFDiaRelacionar.cboSucursal.Text = Me.cboSucursal.Text
            frmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text
            frmSelCFDiaRelacionar.txtMonedaDefault.Text = CboMoneda.SelectedValue
            frmSelCFDiaRelacionar.txtSucursalDefault.Text = cboSucursal.SelectedValue
            ' The value includes its single quotes.
            frmSelCFDiaRelacionar.txt_c_TipoComprobante.Text = "'I'"
            frmSelCFDiaRelacionar.txtTipoDoctoDefault.Text = "FACTURA"
            frmSelCFDiaRelacionar.chkConSaldo.Checked = True
            frmSelCFDiaRelacionar.ShowDialog()

            If Len(Trim(Glb_sUUIDRel)) > 0 Then
                ' Only one relation is kept: any earlier row is cleared before the new one is
                ' added.
                dtRelCfdi.Rows.Clear()
                Dim dr As DataRow = dtRelCfdi.NewRow
                ' The first column gets the current movement text, and the second and third get
                ' the chosen invoice's key and UUID.
                dr.Item(0) = txtMovimiento.Text 'aun no se tiene en la venta
                dr.Item(1) = Glb_sCveDocumentoFacturaRel
                dr.Item(2) = Glb_sUUIDRel
                dtRelCfdi.Rows.Add(dr)

                txtMovimientoFactura.Text = Glb_sCveDocumentoFacturaRel
                txtUUIDFact.Text = Glb_sUUIDRel
                CargaFactura()
            End If
        End If
    End Sub

    Private Sub txtImporte_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtImporte.TextChanged

        ' The Focused test stops text set by code from recalculating. For example,
        ' CalcularTotalArticulo writes txtTotal while txtImporte holds focus, so
        ' txtTotal_TextChanged does nothing and no loop forms.
        If txtImporte.Focused Then
            CalcularTotalArticulo(1)
        End If

    End Sub

    Private Sub CboTasaImpArt_LostFocus(sender As System.Object, e As System.EventArgs) Handles CboTasaImpArt.LostFocus
        CalcularTotalArticulo(1)
    End Sub

    Private Sub txtTotal_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTotal.TextChanged
        ' Only typing in txtTotal itself asks for option 2.
        If txtTotal.Focused Then
            CalcularTotalArticulo(2)
        End If

    End Sub
    ''' <summary>
    ''' Recalculates only after an invoice has loaded (iOpcEx1 = 1), and only option 1 computes
    ''' anything. For example, an import of 1000 with a rate of 16 and a withholding of 10.67 gives
    ''' IVA 160.00, withholding 106.70 and a total of 1053.30.
    ''' </summary>
    Sub CalcularTotalArticulo(ByVal iOpc As Integer)
        If iOpcEx1 = 1 Then
            ' Val reads the leading number of the combo text, and non-numeric text gives 0.
            Dim dPorIva As Double = Val(CboTasaImpArt.Text)
            Dim dIva As Double
            Dim dIeps As Double
            Dim dPorRet As Double = Val(CboTasaImpArtR.Text)
            Dim dRet As Double
            Dim dSubtotal As Double
            Dim dtotal As Double = 0

            If iOpc = 1 Then
                ' An empty or non-numeric import counts as 0, which sets IVA, withholding and
                ' total to 0.00.
                Dim dImporte As Double = IIf((txtImporte.Text.Trim.Length > 0 And IsNumeric(txtImporte.Text)), txtImporte.Text, 0)
                dIva = dImporte * (dPorIva / 100)
                dRet = dImporte * (dPorRet / 100)
                dtotal = dImporte + dIva - dRet
                TxtImpIva.Text = FormatNumber(dIva, 2)
                txtTotal.Text = FormatNumber(dtotal, 2)
                txtRetencion.Text = FormatNumber(dRet, 2)
                Exit Sub
            End If
        End If
    End Sub

    Private Sub TxtClienteConsulta_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtClienteConsulta.TextChanged

    End Sub

    Private Sub TxtCliente_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtCliente.TextChanged

    End Sub
End Class
