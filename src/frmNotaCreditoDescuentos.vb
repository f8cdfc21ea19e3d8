' Handles the credit-note form's grid actions and capture helpers. The current grid row supplies
' the document key, client and UUID for emailing, stamping, fiscal cancellation and XML download;
' stamping and cancellation end with RellenaGrid so the grid shows the new state. On the capture
' side, choosing a related invoice fills txtMovimientoFactura and calls CargaFactura, which loads
' the invoice header, fills the vendor combo through SeleccionaVendedorCaptura and sets iOpcEx1 to
' 1 on success. CalcularTotalArticulo does nothing until iOpcEx1 is 1. Dialog forms return their
' choices through NetVariables globals rather than return values.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

Partial Public Class frmNotaCredito
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only stamped rows, meaning rows with a non-empty ColUUID, can be emailed. The contact dialog
    ''' opens with the row's trimmed client code and chkTipo checked, and its selection comes back
    ''' in NetVariables.Glb_ContactosEmail.
    ''' </summary>
    Private Sub cmdEnviarEmailContactos_Click(sender As Object, e As EventArgs) Handles cmdEnviarEmailContactos.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
        Else

            ' Cve_DoctoNCR is kept at form level, so the current row's document key is still
            ' available after the modal dialog closes.
            Cve_DoctoNCR = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString
            Dim sDataCLI As String() = Conexiones.DameEstatusCLI_EdoCta(Cve_DoctoNCR)
            Dim Cliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCliente").Value.ToString

            Dim UUID = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColUUID").Value.ToString

            If UUID = "" Then
                MsgBox("Solo se pueden enviar registros timbrados.", MsgBoxStyle.Information, "Error")

            Else
                FrmSelContactos.txtCodigoCliProv.Text = Cliente.Trim
                FrmSelContactos.chkTipo.Checked = True
                FrmSelContactos.ShowDialog()

                ' EnviarNCR runs only if the dialog left at least one contact; an empty list ends
                ' the handler silently.
                If NetVariables.Glb_ContactosEmail.Count > 0 Then
                    EnviarNCR()
                End If
            End If


        End If
    End Sub

    ''' <summary>
    ''' Tab changes are refused unless iSelectTab was set to 1 just before. The flag is reset after
    ''' one allowed change, so any code that switches tabs must set it again each time. A document
    ''' open (new, modified or viewed) moves freely between its capture and its detail by article.
    ''' </summary>
    Private Sub SSTab_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles SSTab.Selecting
        If iSelectTab = 1 Or (AccionPedidoVenta >= 1 And AccionPedidoVenta <= 3 And e.TabPage IsNot TabConsulta) Then
            e.Cancel = False
            iSelectTab = 0
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Stamps the current row's document. A row whose UUID is non-empty after trimming is treated
    ''' as already stamped and refused. Otherwise the trimmed document key and client go to
    ''' CfdiTimbrar.GeneraXML_NCR_NCAv40 with False as the third argument, and RellenaGrid reloads
    ''' the rows.
    ''' </summary>
    Private Sub btnTimbrar_Click(sender As Object, e As EventArgs) Handles btnTimbrar.Click
        Dim rCve_Documento As String = ""
        Dim rIdCliente As String = ""
        Dim iIndex As Integer = 0
        Dim UUID As String

        If Grid.Rows.Count <= 0 Then
            Exit Sub
        End If

        iIndex = Me.Grid.CurrentRow.Index

        ' A negative index ends the handler without any call.
        If iIndex < 0 Then
            Exit Sub
        End If
        rCve_Documento = Grid.Rows(iIndex).Cells("ColCve_Documento").Value.ToString.Trim()
        rIdCliente = Grid.Rows(iIndex).Cells("ColCliente").Value.ToString.Trim()
        UUID = Grid.Rows(iIndex).Cells("ColUUID").Value.ToString.Trim().TrimEnd.Trim()

        If UUID.Length > 0 Then
            MsgBox("El documento seleccionado ya ha sido timbrado anteriormente, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
            Exit Sub
        End If

        CfdiTimbrar.GeneraXML_NCR_NCAv40(rCve_Documento.Trim(), rIdCliente.Trim(), False)
        RellenaGrid()


    End Sub

    ''' <summary>
    ''' Fiscal cancellation needs all of these: status CANCELADO from DameEstatusCLI_EdoCta, a UUID
    ''' on the row, a non-blank cancellation reason, and an empty ColAcuseCANC acknowledgment. RFC,
    ''' total, reason and type "E" are placed in NetVariables globals before CancelacionFiscalV4 is
    ''' called. RellenaGrid runs on every path that reaches the end, including when the status is
    ''' not CANCELADO.
    ''' </summary>
    Private Sub btnCancelaTimbre_Click(sender As Object, e As EventArgs) Handles btnCancelaTimbre.Click
        Dim rCve_Documento As String = ""
        Dim rIdCliente As String = ""
        Dim iIndex As Integer = 0
        Dim UUID As String = ""
        Dim UUID_Acuse As String = ""


        If Grid.Rows.Count <= 0 Then
            Exit Sub
        End If

        iIndex = Me.Grid.CurrentRow.Index
        If iIndex < 0 Then
            Exit Sub
        End If

        rCve_Documento = Grid.Rows(iIndex).Cells("ColCve_Documento").Value.ToString.Trim()
        rIdCliente = Grid.Rows(iIndex).Cells("ColCliente").Value.ToString.Trim()
        UUID = Grid.Rows(iIndex).Cells("ColUUID").Value.ToString.Trim()
        UUID_Acuse = Grid.Rows(iIndex).Cells("ColAcuseCANC").Value.ToString.Trim()

        ' These globals are written before any validation, so they keep the row's values even when
        ' the handler exits early.
        NetVariables.Glb_Rfc_R_Cfdi = Grid.Rows(iIndex).Cells("ColRFC").Value.ToString.Trim()
        NetVariables.Glb_Total_Cfdi = Grid.Rows(iIndex).Cells("ColTotal").Value.ToString.Trim()
        NetVariables.Glb_cMotivoCANC_CFDI = Grid.Rows(iIndex).Cells("ColcMotivoCANC").Value.ToString.Trim()
        NetVariables.Glb_Tipo_Cfdi = "E"

        Dim sDataCLI As String() = Conexiones.DameEstatusCLI_EdoCta(rCve_Documento)
        ' The returned array is read by position: element 1 holds the status and element 2 the
        ' CFDI.
        Dim sEstatus = sDataCLI.GetValue(1)
        Dim Cfdi As String = sDataCLI.GetValue(2)

        ' The comparison is case- and space-insensitive, so " cancelado" also passes. Any other
        ' status shows no message and only refreshes the grid.
        If UCase(Trim(sEstatus)) = "CANCELADO" Then
            If UUID.TrimEnd.Trim().Length > 0 Then

                If Len(Trim(NetVariables.Glb_cMotivoCANC_CFDI)) <= 0 Then
                    MsgBox("El Motivo de Cancelacion no es valido", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                    Exit Sub
                ElseIf NetVariables.Glb_cMotivoCANC_CFDI = "01" Then
                    NetVariables.Glb_UUID_Rel_CFDI = Grid.Rows(iIndex).Cells("ColUUID_RelCANC").Value.ToString.Trim()
                    If Len(Trim(NetVariables.Glb_UUID_Rel_CFDI)) <= 0 Then
                        MsgBox("El UUID Relacionado del nuevo CFDI no es Valido para el motivo de Cancelacion 01 Comprobante Emitido con Errores con Relacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                        Exit Sub
                    End If
                Else
                    NetVariables.Glb_UUID_Rel_CFDI = ""
                End If

                If UUID_Acuse.TrimEnd.Trim().Length > 0 Then
                    MsgBox("El documento seleccionado ya tiene una cancelacion fiscal, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                Else
                    CfdiTimbrar.CancelacionFiscalV4(False, rCve_Documento.Trim(), UUID)
                End If

            Else
                MsgBox("El documento seleccionado no tiene timbre fiscal, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
            End If

        End If
        RellenaGrid()

    End Sub

    ''' <summary>
    ''' This filter and chk_Fact_SinAcuse exclude each other. The other box is cleared first; its
    ''' handler then re-enables the dates, so disabling them must come afterwards. Unchecking
    ''' re-enables the date range.
    ''' </summary>
    Private Sub chkFactPendTimbrar_CheckedChanged(sender As Object, e As EventArgs) Handles chkFactPendTimbrar.CheckedChanged
        If chkFactPendTimbrar.Checked Then
            chk_Fact_SinAcuse.Checked = False
            DpFechaIni.Enabled = False
            DpFechaFin.Enabled = False
        Else
            DpFechaIni.Enabled = True
            DpFechaFin.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Mirror of chkFactPendTimbrar_CheckedChanged. Clearing the other box before disabling the
    ''' dates keeps them disabled after that box's handler runs.
    ''' </summary>
    Private Sub chk_Fact_SinAcuse_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Fact_SinAcuse.CheckedChanged
        If chk_Fact_SinAcuse.Checked Then
            chkFactPendTimbrar.Checked = False
            DpFechaIni.Enabled = False
            DpFechaFin.Enabled = False
        Else
            DpFechaIni.Enabled = True
            DpFechaFin.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Gets the XML text for the current row's document key from CfdiTimbrar.DescargarXML. An empty
    ''' result opens no dialog. The suggested file name is the trimmed key plus ".xml", for example
    ''' NC123 gives NC123.xml.
    ''' </summary>
    Private Sub BtnXML_Click(sender As Object, e As EventArgs) Handles BtnXML.Click
        Dim Cliente As String = ""
        Dim Documento As String = ""
        If Grid.CurrentRow Is Nothing Then Exit Sub
        Dim curFila As Integer = Me.Grid.CurrentRow.Index
        Dim folioAt As String
        If curFila >= 0 Then
            folioAt = Grid.Rows(curFila).Cells("ColCve_Documento").Value
            Cliente = Grid.Rows(curFila).Cells("ColCliente").Value
            Documento = Grid.Rows(curFila).Cells("ColCve_Documento").Value


            Dim XML As String = CfdiTimbrar.DescargarXML(Documento.Trim)

            If Len(XML) > 0 Then
                With SaveFileDialog1
                    .Reset()
                    .Filter = "Ficheros de texto (*.xml)|*.xml"
                    .FileName = Documento.Trim & ".xml"

                    If .ShowDialog() = DialogResult.OK Then
                        ' Creamos el archivo
                        If My.Computer.FileSystem.FileExists(.FileName) Then
                            My.Computer.FileSystem.DeleteFile(.FileName)
                            My.Computer.FileSystem.WriteAllText(.FileName, XML, True)
                        Else
                            My.Computer.FileSystem.WriteAllText(.FileName, XML, True)
                        End If
                    End If
                End With
            End If

        End If

    End Sub


    ''' <summary>
    ''' Shows the fiscal-address panel; btnCancelarDomicilio_Click hides it again.
    ''' </summary>
    Private Sub BtnDomicilioF_Click(sender As Object, e As EventArgs) Handles BtnDomicilioF.Click
        gBoxDomicilio.Visible = True
    End Sub

    Private Sub btnCancelarDomicilio_Click(sender As Object, e As EventArgs) Handles btnCancelarDomicilio.Click
        gBoxDomicilio.Visible = False
    End Sub

    ''' <summary>
    ''' Writes the address panel's fields to the clientes row whose id_cliente matches TxtCliente,
    ''' using parameters. The command runs on the shared connection under Transa. Any error jumps to
    ''' L0, which shows a fixed message without error detail. The postal code is upper-cased rather
    ''' than trimmed.
    ''' </summary>
    Private Sub btnActualizarDomicilioCliente_Click(sender As Object, e As EventArgs) Handles btnActualizarDomicilioCliente.Click
        On Error GoTo L0

        Dim stSql As String = ""
        stSql = stSql & " Update clientes "
        stSql = stSql & " set direccion =@direccion,colonia=@colonia,entrecalles=@entrecalles,ciudad =@ciudad,edo=@edo,pais=@pais,cpostal =@cpostal"
        stSql = stSql & " where id_cliente =@id_cliente"

        Dim CmdClientes As New SqlCommand(stSql, Conexiones.Glb_cnnServer, Transa)
        CmdClientes.Parameters.AddWithValue("@direccion", txtDirCli.Text.Trim)
        CmdClientes.Parameters.AddWithValue("@colonia", txtColoniaCli.Text.Trim)
        CmdClientes.Parameters.AddWithValue("@entrecalles", txtEntreCallesCli.Text.Trim)
        CmdClientes.Parameters.AddWithValue("@ciudad", txtCiudadCli.Text.Trim)
        CmdClientes.Parameters.AddWithValue("@edo", CmbEstadocli.Text.Trim)
        CmdClientes.Parameters.AddWithValue("@pais", CboPaisCli.Text.Trim)
        CmdClientes.Parameters.AddWithValue("@cpostal", txtCPCli.Text.ToUpper)
        CmdClientes.Parameters.AddWithValue("@id_cliente", TxtCliente.Text.Trim)

        CmdClientes.ExecuteNonQuery()
        Exit Sub
L0:
        MsgBox("Error al intentar actualizar domicilio fiscal en Clientes  ", MsgBoxStyle.Critical, "Error en Actualizacion ")
    End Sub


    ''' <summary>
    ''' Opens the client bank-account picker only while iAccion is 1 or 2. The chosen account comes
    ''' back through NetVariables.Glb_CliCtaBancaria.
    ''' </summary>
    Private Sub btnCtaBancaria_Click(sender As Object, e As EventArgs)
        If NetVariables.iAccion = 1 Or NetVariables.iAccion = 2 Then
            FrmSelCliCtasBancarias.txtId_Cliente.Text = TxtCliente.Text.Trim
            FrmSelCliCtasBancarias.ShowDialog()
            txtCtaBancaria.Text = NetVariables.Glb_CliCtaBancaria
        End If
    End Sub

    ''' <summary>
    ''' Success is checked by reading SelectedValue back, since assigning an id that is not in the
    ''' list leaves it Nothing or different. A missing name is looked up in Vendedores for the
    ''' current company. The added row assumes the DataTable's first two columns are id and name. On
    ''' Error Resume Next lets any failing step continue silently.
    ''' </summary>
    Private Sub SeleccionaVendedorCaptura(sIdVendedor As String, Optional sNombre As String = "")
        '// Si no se encuentra el Id del Vendedor de la Factura en el Combo, se incorpora y se selecciona
        On Error Resume Next

        sIdVendedor = Trim(sIdVendedor)
        ' A blank id leaves the combo's selection unchanged.
        If Len(sIdVendedor) <= 0 Then
            Exit Sub
        End If
        CboVendedor.SelectedValue = sIdVendedor
        If (CboVendedor.SelectedValue Is Nothing) OrElse (Trim(CboVendedor.SelectedValue.ToString()) <> sIdVendedor) Then
            '// No se logró Seleccionar el Vendedor en el Combo, Traer Nombre
            Dim dtVendedores As DataTable = TryCast(CboVendedor.DataSource, DataTable)
            If dtVendedores Is Nothing Then
                Exit Sub
            End If
            If Len(Trim(sNombre)) <= 0 Then
                '// No se envió el Nombre, Consultarlo
                Dim CmdVendedor As New SqlCommand("Select Coalesce(nombre,'') From Vendedores Where id_empresa=@id_empresa And id_vendedor=@id_vendedor", Conexiones.Glb_cnnServer)
                CmdVendedor.Parameters.AddWithValue("@id_empresa", NetVariables.Glb_Id_Empresa.Trim)
                CmdVendedor.Parameters.AddWithValue("@id_vendedor", sIdVendedor)
                sNombre = Convert.ToString(CmdVendedor.ExecuteScalar)
            End If
            If Len(Trim(sNombre)) <= 0 Then
                '// No se tiene el Nombre...
                Exit Sub
            End If
            ' The row is added only when a non-blank name was found, so the combo never shows a
            ' vendor without a name.
            dtVendedores.Rows.Add(New Object() {sIdVendedor, Trim(sNombre)})
            CboVendedor.SelectedValue = sIdVendedor
        End If
    End Sub
    ''' <summary>
    ''' Loads the related invoice whose key is in txtMovimientoFactura. iOpcEx1 is reset to 0 first
    ''' and set to 1 only if a row is found, so a failed or empty lookup keeps CalcularTotalArticulo
    ''' inactive. Fields filled: folio, series, payment account, payment form, currency, exchange
    ''' rate, vendor, client term and price list.
    ''' </summary>
    Sub CargaFactura()

        On Error GoTo L0

        iOpcEx1 = 0

        Dim StSQL As String = ""
        StSQL = StSQL & " Select V.cve_documento movimiento,V.id_sucursal, "
        StSQL = StSQL & " Coalesce(SerieFiscal,'') as SerieFiscal,    "
        StSQL = StSQL & " V.Numero Folio,    "
        StSQL = StSQL & "Coalesce(V.NoCtaPago,'') NoCtaPago,      "
        StSQL = StSQL & " V.tipodoc tipodocto,      "
        StSQL = StSQL & " V.concepto,       "
        StSQL = StSQL & " Coalesce(V.c_FormaPago,'99') as c_FormaPago,Coalesce(V.c_Moneda,'MXN') as c_Moneda,"
        StSQL = StSQL & " V.tcambio,        "
        StSQL = StSQL & " V.sEstatus Estatus,        "
        StSQL = StSQL & " V.Id_Vendedor,    "
        ' saldoactual adds SaldoDocto across the client's documents in the invoice's currency that
        ' have status ACTUALIZAD; no documents gives 0 through Coalesce.
        StSQL = StSQL & " (Select CoalEsce(Sum(d.SaldoDocto),0)  "
        StSQL = StSQL & " From CLI_EdoCta d where d.id_cliente = C.id_cliente "
        StSQL = StSQL & " And d.moneda =V.moneda and d.sEstatus='ACTUALIZAD') as saldoactual,"
        StSQL = StSQL & " CoalEsce(c.plazo,0) as plazocli,"
        StSQL = StSQL & " CoalEsce(c.limitecredito,0) as limite ,"
        StSQL = StSQL & " CoalEsce(c.id_precio,0) as id_precio "
        StSQL = StSQL & " From  Cli_edocta V INNER JOIN Clientes C ON V.ID_EMPRESA=@id_empresa "
        StSQL = StSQL & " AND V.id_Cliente = C.id_Cliente "
        ' The key column is right-trimmed, so a stored key with trailing spaces still matches the
        ' trimmed text box value.
        StSQL = StSQL & " WHERE rtrim(V.Cve_Documento)= @cve_documento   "

        Dim CmdFacturas As New SqlCommand(StSQL, Conexiones.Glb_cnnServer)
        CmdFacturas.Parameters.AddWithValue("@id_empresa", NetVariables.Glb_Id_Empresa.Trim)
        CmdFacturas.Parameters.AddWithValue("@cve_documento", Trim(txtMovimientoFactura.Text))

        Dim DrFacturas As SqlDataReader

        DrFacturas = CmdFacturas.ExecuteReader

        If DrFacturas.HasRows Then
            While DrFacturas.Read
                txtFolioFactura.Text = Trim(DrFacturas("Folio"))
                txtSerieFactura.Text = DrFacturas("SerieFiscal").ToString.Trim

                ' A client code of "000000" sets iCambiaCliente to 1 for the rest of the form.
                If TxtCliente.Text.Trim = "000000" Then
                    iCambiaCliente = 1
                End If

                txtCtaBancaria.Text = Trim(DrFacturas("NoCtaPago"))
                CboFormaPago.SelectedValue = DrFacturas("c_FormaPago")
                CboMoneda.SelectedValue = Trim(DrFacturas("c_Moneda"))
                txtTipoCambio.Text = Trim(DrFacturas("tcambio"))
                ' The vendor list is rebuilt for this client and the invoice's branch before
                ' selection, so SeleccionaVendedorCaptura checks against the current list.
                Conexiones.pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(DrFacturas("id_sucursal")))
                SeleccionaVendedorCaptura(DrFacturas("id_vendedor").ToString)
                ' Val returns 0 for text that does not start with a number, so a bad term or price
                ' id becomes 0.
                iPlazo = Val(DrFacturas("PlazoCli"))
                iPrecioxCliente = Val(DrFacturas("id_precio"))
            End While
            iOpcEx1 = 1
        End If


        DrFacturas.Close()
        DrFacturas = Nothing

        Exit Sub
L0:

        ' The reader is closed on the error path too, because the shared connection allows only
        ' one open reader at a time.
        If DrFacturas IsNot Nothing Then DrFacturas.Close()
        DrFacturas = Nothing

        MsgBox(Err.Description, vbOKOnly, "Error ( TraerDatosDevolucion )")
    End Sub


    ''' <summary>
    ''' Works only while AccionPedidoVenta is 1 or 2 and a client is set. The invoice picker is
    ''' preset with client, branch, currency, comprobante type and "FACTURA", and shows only
    ''' documents with a balance. On Error Resume Next lets a failing step continue silently.
    ''' </summary>
    Private Sub btnSelFactura_Click(sender As Object, e As EventArgs) Handles btnSelFactura.Click
        On Error Resume Next
        If Len(Trim(TxtCliente.Text)) <= 0 Then
            MsgBox("Debes Especificar el Cliente ", MsgBoxStyle.Exclamation, "Cliente no valido")
            Exit Sub
        End If

        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
            frmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text
            frmSelCFDiaRelacionar.cboSucursal.Text = cboSucursal.Text
            frmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text
            frmSelCFDiaRelacionar.txtMonedaDefault.Text = CboMoneda.SelectedValue
            frmSelCFDiaRelacionar.txtSucursalDefault.Text = cboSucursal.SelectedValue
            ' The type code is passed with its single quotes included.
            frmSelCFDiaRelacionar.txt_c_TipoComprobante.Text = "'I'"
            frmSelCFDiaRelacionar.txtTipoDoctoDefault.Text = "FACTURA"
            frmSelCFDiaRelacionar.chkConSaldo.Checked = True
            frmSelCFDiaRelacionar.ShowDialog()
            ' If a document was chosen, dtRelCfdi is reduced to at most one relation. A row of
            ' (current movement, related key, related UUID) is added only when the UUID is
            ' non-empty; the invoice key is still loaded either way.
            If Len(Trim(NetVariables.Glb_sCveDocumentoFacturaRel)) > 0 Then
                dtRelCfdi.Rows.Clear()
                If Len(Trim(NetVariables.Glb_sUUIDRel)) > 0 Then
                    Dim row As DataRow = dtRelCfdi.NewRow
                    row.Item(0) = txtMovimiento.Text
                    row.Item(1) = NetVariables.Glb_sCveDocumentoFacturaRel
                    row.Item(2) = NetVariables.Glb_sUUIDRel
                    dtRelCfdi.Rows.Add(row)
                End If
                txtMovimientoFactura.Text = NetVariables.Glb_sCveDocumentoFacturaRel
                txtUUIDFact.Text = NetVariables.Glb_sUUIDRel
                CargaFactura()
            End If
        End If
    End Sub


    ''' <summary>
    ''' The Focused check lets only typing trigger recalculation. When CalcularTotalArticulo writes
    ''' txtTotal, that box is not focused, so its TextChanged does not start a second pass.
    ''' </summary>
    Private Sub txtImporte_TextChanged(sender As Object, e As EventArgs) Handles txtImporte.TextChanged
        If txtImporte.Focused Then
            CalcularTotalArticulo(1)
        End If
    End Sub

    Private Sub CboTasaImpArt_LostFocus(sender As Object, e As EventArgs) Handles CboTasaImpArt.LostFocus
        CalcularTotalArticulo(1)
    End Sub

    ''' <summary>
    ''' Passes option 2, which CalcularTotalArticulo has no branch for, so editing the total changes
    ''' no other field.
    ''' </summary>
    Private Sub txtTotal_TextChanged(sender As Object, e As EventArgs) Handles txtTotal.TextChanged
        If txtTotal.Focused Then
            CalcularTotalArticulo(2)
        End If
    End Sub

    ''' <summary>
    ''' Option 1 derives VAT, withholding and total from the amount. Example: amount 1000, rate 16,
    ''' withholding 10.67 gives VAT 160.00, withholding 106.70 and total 1000 + 160 − 106.70 =
    ''' 1053.30. The method returns without changes when no invoice is loaded (iOpcEx1 not 1).
    ''' </summary>
    Sub CalcularTotalArticulo(ByVal iOpc As Integer)
        If iOpcEx1 <> 1 Then
            Exit Sub
        End If
        Dim iNeto As Double
        Dim iCostoArt As Double
        Dim iMonto_TasaImp As Double
        Dim iTasaImpArt As Double
        Dim iMonto_TasaRet As Double
        Dim iTasaImpArtR As Double
        ' Val reads the rate from the start of the combo text, so "16 %" becomes 16 and an empty
        ' box becomes 0.
        iTasaImpArt = Val(CboTasaImpArt.Text)
        iTasaImpArtR = Val(CboTasaImpArtR.Text)

        If iOpc = 1 Then
            ' An empty or non-numeric amount counts as 0, which gives zeros in all three outputs.
            iCostoArt = IIf(txtImporte.Text.Trim.Length > 0 And IsNumeric(txtImporte.Text) = True, txtImporte.Text, 0)

            '//////////////////////////////////calculo de Impuestos////////////////////////////////////////////////////
            iMonto_TasaImp = iCostoArt * (iTasaImpArt / 100)
            iMonto_TasaRet = iCostoArt * (iTasaImpArtR / 100)
            iNeto = iCostoArt + iMonto_TasaImp - iMonto_TasaRet

            ' Results are shown rounded to two decimals, with grouping, by FormatNumber.
            TxtImpIva.Text = FormatNumber(iMonto_TasaImp, 2)
            txtTotal.Text = FormatNumber(iNeto, 2)
            txtRetencion.Text = FormatNumber(iMonto_TasaRet, 2)
        End If


    End Sub

    ''' <summary>
    ''' Leaving the withholding combo recalculates like leaving the VAT combo, so both rates take
    ''' effect without retyping the amount.
    ''' </summary>
    Private Sub CboTasaImpArtR_LostFocus(sender As Object, e As EventArgs) Handles CboTasaImpArtR.LostFocus
        CalcularTotalArticulo(1)
    End Sub

End Class
