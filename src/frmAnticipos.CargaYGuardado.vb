' Loads one advance-payment document (type ANTICIPO in CLI_EdoCta) into the form and saves new or
' edited ones, with AccionPedidoVenta selecting the mode: 1 for a new record and 2 for an edit.
' TraerDatosDocto runs a single query for the header, customer, address and balance totals and
' copies the values into the controls. It then calls TraerListCFDIRelacionados to load related
' CFDI rows into dtRelCfdi, refills the use and seller combos, and reselects the stored values.
' CmdAceptar_Click validates the fields, packs them into a positional string array for the insert
' or update call, posts dtRelCfdi, and resets the form. txtCliente_LostFocus reloads customer data
' and sellers while a capture is in progress.
Partial Public Class frmAnticipos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the query matched a row; returns False when no row matches or a
    ''' runtime error occurs, and an error also shows Err.Description in a message box. iOpcEx1 ends
    ''' as 1 only on a match.
    ''' </summary>
    Public Function TraerDatosDocto(ByVal Cve_DoctoANT As String) As Boolean
        Dim objComm As SqlClient.SqlCommand
        Dim DtsAddAuto As SqlClient.SqlDataReader
        Dim Sql0 As String
        Dim Movimiento As String

        On Error GoTo NotificaError

        ' Cleared first so iOpcEx1 stays 0 unless the document is found below.
        iOpcEx1 = 0
        Sql0 = ""
        ' The Coalesce defaults (PUE, 99, G02, MXN, MEX, XXX) give the combo SelectedValue
        ' assignments below a code even when the stored column is NULL.
        Sql0 = Sql0 & " Select Coalesce(Doc.TempAccion,'') as Accion,Coalesce(Doc.TempAutorizado,'') as Autorizado, coalesce(doc.version_cfdi,'0') as version_cfdi ,"
        Sql0 = Sql0 & " doc.id_Sucursal,cve_documento,Doc.Fecha,Doc.tipodoc as Tipo,Doc.sEstatus AS ESTATUS,Doc.Referencia, "
        Sql0 = Sql0 & " Coalesce(c.c_Pais,'MEX') as c_Pais, Doc.Id_CuentaBancos, "
        Sql0 = Sql0 & " Coalesce(doc.c_MetodoPago,'PUE') as c_MetodoPago,Coalesce(doc.c_FormaPago,'99') as c_FormaPago, "
        Sql0 = Sql0 & " Coalesce(doc.c_UsoCFDI,'G02') as c_UsoCFDI,Coalesce(doc.c_Moneda,'MXN') as c_Moneda, "
        Sql0 = Sql0 & " doc.serie,doc.numero as Folio ,Doc.Id_Cliente,C.NOMBRE as NombreCliente,C.Rfc,doc.id_vendedor,"
        Sql0 = Sql0 & " Coalesce(c.direccion,'') as direccion , Coalesce(c.entrecalles,'') entrecalles ,Coalesce(c.colonia,'') colonia, Coalesce(c.ciudad,'') ciudad, Coalesce(c.edo,'') edo, Coalesce(c.c_pais,'MEX') c_pais,Coalesce(c.CPostal,'') CPostal,"
        Sql0 = Sql0 & " Concepto, doc.moneda, doc.tcambio, doc.importe, doc.iva, doc.total, doc.saldodocto,"
        Sql0 = Sql0 & " coalesce(cfdi_uuid,'') as cfdi_uuid,coalesce(cfdi_canc_acuse,'') as cfdi_canc_acuse,"
        Sql0 = Sql0 & " Coalesce(Doc.NoCtaPago,'') as NoCtaPago,Coalesce(Doc.BancoOrigen,'')as BancoOrigen, coalesce(Doc.RfcBancoOrigen,'') as RfcBancoOrigen,"
        ' The four subqueries sum SaldoDocto over the same customer, branch and currency, counting
        ' only ACTUALIZAD or REVOCADO rows. They give all charges, charges not yet due (DATEDIFF
        ' of due date to today <= 0), overdue charges (> 0) and credit rows with a negative
        ' balance. A charge that fell due yesterday gives DATEDIFF = 1 and is counted as overdue.
        Sql0 = Sql0 & " (select CoalEsce(Sum(d.SaldoDocto),0)  From CLI_EdoCta d where d.id_empresa=@Id_Empresa and d.id_cliente = C.id_cliente and d.Id_Sucursal =doc.id_sucursal and d.moneda =doc.moneda and d.sEstatus IN ('ACTUALIZAD','REVOCADO') and D.CARGO>0) as saldoactual, "
        Sql0 = Sql0 & " (select CoalEsce(Sum(d.SaldoDocto),0)  From CLI_EdoCta d where d.id_empresa=@Id_Empresa and d.id_cliente = C.id_cliente and d.Id_Sucursal =doc.id_sucursal and d.moneda =doc.moneda and d.sEstatus IN ('ACTUALIZAD','REVOCADO') and Datediff(Day,d.fechavence,GETDATE())<=0 and D.CARGO>0) as saldoNormal, "
        Sql0 = Sql0 & " (select CoalEsce(Sum(d.SaldoDocto),0)  From CLI_EdoCta d where d.id_empresa=@Id_Empresa and d.id_cliente = C.id_cliente and d.Id_Sucursal =doc.id_sucursal and d.moneda =doc.moneda and d.sEstatus IN ('ACTUALIZAD','REVOCADO') and Datediff(Day,d.fechavence,GETDATE())>0 and D.CARGO>0)  As saldoVencido, "
        Sql0 = Sql0 & " (select CoalEsce(Sum(d.SaldoDocto),0)  From CLI_EdoCta d where d.id_empresa=@Id_Empresa and d.id_cliente = C.id_cliente and d.Id_Sucursal =doc.id_sucursal and d.moneda =doc.moneda and d.sEstatus IN ('ACTUALIZAD','REVOCADO') and D.abono>0 and d.saldodocto <0) as saldoafavor, "
        Sql0 = Sql0 & " Doc.importe, Doc.iva, Doc.total,"
        Sql0 = Sql0 & " Coalesce(Doc.Poliza,'') as Poliza,Coalesce(Doc.PolizaCancelacion,'') as PolizaCancelacion, "
        Sql0 = Sql0 & " Coalesce(C.c_RegimenFiscal,'XXX') c_RegimenFiscal ,"
        Sql0 = Sql0 & " Coalesce((Select  Descripcion from sat.c_regimenfiscal R  where R. c_regimenFiscal=C.c_RegimenFiscal ),'NO ESPECIFICADO') RegimenFiscal,"
        Sql0 = Sql0 & " Doc.fum, Doc.id_usuario"
        Sql0 = Sql0 & " From CLI_EdoCta  Doc "
        Sql0 = Sql0 & " inner join Clientes C on Doc.id_cliente=C.id_cliente  "
        ' Only rows of type ANTICIPO qualify, so a key belonging to another document type returns
        ' no rows and the function returns False.
        Sql0 = Sql0 & " Where Doc.TIPODOC ='ANTICIPO' "
        Sql0 = Sql0 & " And Doc.Id_Empresa =@Id_EmpresaDoc"
        Sql0 = Sql0 & " And Doc.Cve_Documento= @Cve_Documento"

        objComm = New SqlClient.SqlCommand(Sql0, Glb_cnnServer())
        ' @Id_Empresa feeds the balance subqueries and @Id_EmpresaDoc filters the document itself;
        ' both are taken from Glb_Id_Empresa.
        objComm.Parameters.AddWithValue("@Id_Empresa", If(Glb_Id_Empresa, ""))
        objComm.Parameters.AddWithValue("@Id_EmpresaDoc", Glb_Id_Empresa.Trim)
        objComm.Parameters.AddWithValue("@Cve_Documento", Trim(Cve_DoctoANT))
        DtsAddAuto = objComm.ExecuteReader()
        ' Preset to False so that an empty result leaves the function returning False.
        TraerDatosDocto = False

        If DtsAddAuto.HasRows = True Then
            ' The filter is on company plus document key. If several rows came back, each pass
            ' overwrites the controls and the last row wins.
            While DtsAddAuto.Read
                DpFecha.Value = CDate(DtsAddAuto.Item("Fecha"))

                cboSucursal.Text = Trim(DtsAddAuto.Item("id_sucursal"))

                'Cve_Documento & Movimiento
                txtMovimiento.Text = Trim(DtsAddAuto.Item("cve_documento"))
                txtFolio.Text = Trim(DtsAddAuto.Item("Folio"))

                txtSerie.Text = DtsAddAuto.Item("Serie").ToString.Trim

                ' This is read before TxtCliente is overwritten below, so it reflects the customer
                ' code that was on screen before the load. "000000" gives 1.
                If TxtCliente.Text.Trim = "000000" Then
                    iCambiaCliente = 1
                Else
                    iCambiaCliente = 0
                End If
                'Cliente & Comentarios & Concepto
                TxtConcepto.Text = DtsAddAuto.Item("Concepto").ToString.Trim

                Call pub_DesHabilitaBotonesDeNavegacionMSADO()
                'Cliente & Comentarios & Concepto
                TxtCliente.Text = Trim(DtsAddAuto.Item("Id_Cliente"))
                TxtRfcCliente.Text = Trim(DtsAddAuto.Item("Rfc"))
                TxtNombreCliente.Text = Trim(DtsAddAuto.Item("NombreCliente"))


                ' These SelectedValue assignments pick an item only if the combo's current list
                ' already contains the stored code.
                CboCuentas.SelectedValue = DtsAddAuto.Item("Id_CuentaBancos")

                ' RfcBancoOrigen is coalesced to an empty string in the query, so it can be
                ' assigned directly without a NULL check.
                txtRfcBanco.Text = DtsAddAuto.Item("RfcBancoOrigen")
                txtNoCtaPago.Text = DtsAddAuto.Item("NoCtaPago").ToString.Trim
                CboBancos.SelectedValue = DtsAddAuto.Item("BancoOrigen")

                'Domicilio del Cliente
                txtDirCli.Text = Trim(DtsAddAuto.Item("Direccion"))
                txtCiudadCli.Text = Trim(DtsAddAuto.Item("Ciudad"))
                txtEntreCallesCli.Text = Trim(DtsAddAuto.Item("entrecalles"))
                txtColoniaCli.Text = Trim(DtsAddAuto.Item("Colonia"))

                CmbEstadocli.Text = Trim(DtsAddAuto.Item("edo"))
                CboPaisCli.SelectedValue = Trim$(DtsAddAuto.Item("c_Pais"))

                txtCPCli.Text = Trim(DtsAddAuto.Item("CPostal"))

                CboMetodoPago.SelectedValue = Trim$(DtsAddAuto.Item("c_MetodoPago"))
                cboUsoCfdi.SelectedValue = Trim$(DtsAddAuto.Item("c_UsoCFDI"))

                CboFormaPago.SelectedValue = DtsAddAuto.Item("c_FormaPago")

                CboMoneda.SelectedValue = Trim$(DtsAddAuto.Item("c_Moneda"))

                ' Two-decimal currency strings using the regional format. CmdAceptar_Click later
                ' sends these same display strings as the amount fields.
                txtImporte.Text = FormatCurrency$(DtsAddAuto.Item("importe"), 2)
                TxtImpIva.Text = FormatCurrency$(DtsAddAuto.Item("iva"), 2)
                txtTotal.Text = FormatCurrency$(DtsAddAuto.Item("Total"), 2)

                txtTipoCambio.Text = Trim(DtsAddAuto.Item("tcambio"))

                ' The seller id is kept here because the seller combo is set only after the loop,
                ' once the seller list has been refilled for the customer and branch.
                NetVariables.sId_VendedorSel = DtsAddAuto.Item("id_vendedor")

                txtc_RegimenFiscal.Text = Trim(DtsAddAuto.Item("c_RegimenFiscal"))

                txtRegimenFiscal.Text = Trim(DtsAddAuto.Item("RegimenFiscal"))


                ' The local Movimiento shadows the field and keeps the stored use code. It is
                ' applied to cboUsoCfdi again after the reader has closed and the list is refilled.
                Movimiento = Trim(DtsAddAuto.Item("c_UsoCFDI"))

                ' The four balance totals from the subqueries are shown in the same two-decimal
                ' currency format.
                TxtSaldoActual.Text = FormatCurrency$(DtsAddAuto.Item("saldoactual"), 2)
                TxtSaldoNormal.Text = FormatCurrency$(DtsAddAuto.Item("saldoNormal"), 2)
                TxtSaldoVencido.Text = FormatCurrency$(DtsAddAuto.Item("saldoVencido"), 2)
                TxtSaldoPorAplicar.Text = FormatCurrency$(DtsAddAuto.Item("saldoafavor"), 2)

            End While
            TraerDatosDocto = True
            iOpcEx1 = 1

        End If
        ' The reader is closed before the follow-up calls below run their own queries.
        DtsAddAuto.Close()
        DtsAddAuto = Nothing


        ' This runs even when no document matched, so the related-CFDI list is cleared in that
        ' case.
        TraerListCFDIRelacionados(Trim(Cve_DoctoANT))

        ' The use list is filtered by the regime code just loaded, so it matches this customer's
        ' fiscal regime.
        pubRellenarCboUsoCFDI(cboUsoCfdi, Trim(txtc_RegimenFiscal.Text))                     'Relleno cboUso CFDI

        ' The seller list depends on the customer and branch that the loop has just written into
        ' the controls.
        pubRellenarCboVendedores(CboVendedor, False, RTrim$(TxtCliente.Text), Trim(cboSucursal.Text))

        ' Guarded by the item count, so an empty seller list leaves nothing selected.
        If CboVendedor.Items.Count > 0 Then
            CboVendedor.SelectedValue = Trim(NetVariables.sId_VendedorSel)                  'Vendedor
        End If

        If cboUsoCfdi.Items.Count > 0 Then
            cboUsoCfdi.SelectedValue = Trim(Movimiento)                                     'Uso CFDI
        End If

        Exit Function
' Closes the reader if it was opened, forces a False result and reports the error text.
NotificaError:
        If DtsAddAuto IsNot Nothing Then DtsAddAuto.Close()
        DtsAddAuto = Nothing
        TraerDatosDocto = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerDatosDocto )")
    End Function

    ''' <summary>
    ''' Replaces the contents of dtRelCfdi with the relations stored for the given document key. The
    ''' list then shows Cve_Documento_Rel and uses UUID_Rel as its value. dtRelCfdi must already
    ''' define the three columns filled here.
    ''' </summary>
    Public Sub TraerListCFDIRelacionados(ByVal Movimiento As String)
        Dim objComm As SqlClient.SqlCommand
        Dim DtsComm As SqlClient.SqlDataReader
        Dim Sql As String
        Dim iRow As DataRow

        On Error GoTo NotificaError

        Sql = "  Select Cve_Documento,Cve_Documento_Rel,UUID_Rel "
        Sql = Sql & " FROM Cli_CFDI_Relacionados   "
        Sql = Sql & " where Cve_Documento =@Cve_Documento"

        objComm = New SqlClient.SqlCommand(Sql, Glb_cnnServer())
        objComm.Parameters.AddWithValue("@Cve_Documento", If(Movimiento, ""))
        DtsComm = objComm.ExecuteReader()

        ' Cleared before reading, so a later save posts only this document's relations.
        dtRelCfdi.Rows.Clear()

        If DtsComm.HasRows = True Then
            While DtsComm.Read
                iRow = dtRelCfdi.NewRow
                iRow("Cve_Documento") = DtsComm.Item("Cve_Documento")
                iRow("Cve_Documento_Rel") = DtsComm.Item("Cve_Documento_Rel")
                iRow("UUID_Rel") = DtsComm.Item("UUID_Rel")
                dtRelCfdi.Rows.Add(iRow)
            End While
            listCfdiRelacionados.DataSource = dtRelCfdi
            listCfdiRelacionados.DisplayMember = "Cve_Documento_Rel"
            listCfdiRelacionados.ValueMember = "UUID_Rel"
        Else
            ' With no rows, the list is unbound and dtRelCfdi is left empty.
            listCfdiRelacionados.DataSource = Nothing
        End If

        DtsComm.Close()
        DtsComm = Nothing
        Exit Sub
NotificaError:
        ' Restores the pointer and reports the error. dtRelCfdi may be partly filled at this
        ' point.
        Cursor = Cursors.Default
        DtsComm = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerListCFDIRelacionados )")
    End Sub

    ''' <summary>
    ''' Validation runs only in modes 1 and 2. In any other mode no case below matches, and the
    ''' method goes straight to the reset calls at the end.
    ''' </summary>
    Private Sub CmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAceptar.Click
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then

            If TxtCliente.Text.Trim.Length <= 0 Then
                MsgBox("No es posible registrar un Anticipo sin haber especificado el cliente, Verifica Codigo de Cliente Para Continuar", vbCritical, "Cliente Incorrecto para Cotizacion")
                TxtCliente.Focus()
                Exit Sub
            End If

            If Glb_Id_Empresa.Trim.Length <= 0 Then
                MsgBox("No es posible registrar un Anticipo sin haber especificado la Empresa, Favor de Verificar", vbCritical, "Empresa Incorrecta")
                Exit Sub
            End If

            If cboSucursal.Text.Trim.Length <= 0 Then
                MsgBox("No es posible registrar un Anticipo sin haber especificado la sucursal, Favor de Verificar", vbCritical, "Sucursal Incorrecta")
                cboSucursal.Focus()
                Exit Sub
            End If


            If TxtConcepto.Text.Trim.Length <= 0 Then
                MsgBox("El Campo Concepto es obligatorio", vbCritical, "Concepto Incorrecto")
                TxtConcepto.Focus()
                Exit Sub
            End If

            ' Fails if either the visible text or the selected value is blank. A combo with no
            ' selection gives Nothing, which RTrim$ turns into an empty string of length 0.
            If CboVendedor.Text.Trim.Length <= 0 Or Len(RTrim$(CType(CboVendedor.SelectedValue, String))) <= 0 Then
                MsgBox("Debes especificar un Agente de Ventas", vbCritical, "Agente de Ventas Incorrecto")
                CboVendedor.Focus()
                Exit Sub
            End If

            If CboMetodoPago.Text.Trim.Length <= 0 Or Len(RTrim$(CType(CboMetodoPago.SelectedValue, String))) <= 0 Then
                MsgBox("El Metodo de Pago no ha sido especificado", vbCritical, "Metodo de Pago Incorrecto")
                CboMetodoPago.Focus()
                Exit Sub
            End If

            ' A missing payment form selects the first item and exits without a message, so the
            ' user has to press the button again to save.
            If CboFormaPago.Text.Trim.Length <= 0 Or Len(RTrim$(CType(CboFormaPago.SelectedValue, String))) <= 0 Then
                CboFormaPago.SelectedIndex = 0
                Exit Sub
            End If


            If Len(RTrim$(txtCPCli.Text)) <= 0 Then
                MsgBox("El Codigo Postal es Obligatorio", vbCritical, "Codigo Postal Incorrecto")
                gBoxDomicilio.Visible = True
                txtCPCli.Focus()
                Exit Sub
            End If

            ' For a missing country, the address group is shown and focus goes to the postal-code
            ' box.
            If Len(RTrim$(CType(CboPaisCli.SelectedValue, String))) <= 0 Then
                MsgBox("El Campo Pais es Obligatorio", vbCritical, "Pais Incorrecto")
                gBoxDomicilio.Visible = True
                txtCPCli.Focus()
                Exit Sub
            End If

        End If

        ' The header is passed by position, so each index must match the order that
        ' CLI_SP_InsertaANT_Captura reads. For a new record slots 0 to 33 are filled: 20 and 21
        ' are empty strings and 22 is "0".
        Dim Encabezado(34) As String
        Dim iResultado(4) As String
        Dim iResEdoCta(2) As String

        Select Case AccionPedidoVenta
            Case 1 ' Es Nuevo Registro

                Encabezado(0) = Glb_Id_Empresa.Trim
                Encabezado(1) = cboSucursal.Text.Trim
                Encabezado(2) = TxtCliente.Text.Trim
                Encabezado(3) = TxtConcepto.Text.Trim.ToUpper
                Encabezado(4) = CType(CboVendedor.SelectedValue, String)
                Encabezado(5) = Pub_FechayHora_Str(DpFecha.Value, 0)
                Encabezado(6) = CType(CboMoneda.SelectedValue, String)
                Encabezado(7) = txtTipoCambio.Text
                Encabezado(8) = txtImporte.Text
                Encabezado(9) = TxtImpIva.Text
                Encabezado(10) = txtTotal.Text
                Encabezado(11) = CType(cboUsoCfdi.SelectedValue, String)
                Encabezado(12) = CType(CboMetodoPago.SelectedValue, String)
                Encabezado(13) = CType(CboFormaPago.SelectedValue, String)
                Encabezado(14) = txtNoCtaPago.Text
                Encabezado(15) = txtCveProdServ.Text
                Encabezado(16) = CboUnidadVta.Text
                Encabezado(17) = CType(CboImpuestoArt.SelectedValue, String)
                Encabezado(18) = CType(CboTipoFactorArt.SelectedValue, String)
                Encabezado(19) = CType(CboTasaImpArt.SelectedValue, String)
                Encabezado(20) = ""
                Encabezado(21) = ""
                Encabezado(22) = CStr(0)
                Encabezado(23) = txtDirCli.Text
                Encabezado(24) = txtEntreCallesCli.Text
                Encabezado(25) = txtColoniaCli.Text
                Encabezado(26) = txtCiudadCli.Text
                Encabezado(27) = CmbEstadocli.Text
                Encabezado(28) = CType(CboPaisCli.SelectedValue, String)
                Encabezado(29) = txtCPCli.Text
                Encabezado(30) = Trim(txtObservaciones.Text)
                Encabezado(31) = CType(CboCuentas.SelectedValue, String)
                Encabezado(32) = CboBancos.Text
                Encabezado(33) = Trim(TxtReferencia.Text)

                ' A value of 0 in slot 2 means success. Slot 0 then holds the new document key and
                ' slot 1 the folio.
                iResultado = CLI_SP_InsertaANT_Captura(Encabezado)

                If Val(iResultado(2)) = 0 Then
                    txtMovimiento.Text = iResultado(0)
                    txtFolio.Text = iResultado(1)
                    MsgBox("El Movimiento " & Trim(txtMovimiento.Text) & "   Ha Sido Dado De Alta Correctamente", vbInformation, "Anticipo")

                    ' The relations are saved after the insert because they need the new key in
                    ' txtMovimiento. A failure here only warns; the saved header stays.
                    iResEdoCta = CLI_SP_ActualizaCFDI_Relacionados(dtRelCfdi, txtMovimiento.Text, CType(cboTipoRelacionCFDI.SelectedValue, String), dtAplicaciones)

                    If Val(iResEdoCta(0)) <> 0 Then
                        MsgBox("Error al intentar Relacionar los CFDI de la lista " & Trim(iResEdoCta(1)), vbInformation, "Error CFDI Relacionados")
                    End If

                    Cursor = Cursors.Default
                    AccionPedidoVenta = 0
                Else
                    ' On failure the form keeps its mode and data so the user can correct and
                    ' retry.
                    MsgBox("El Movimiento no pudo registrarse Correctamente, verifique informacion e intente nuevamente ", vbInformation, "Anticipo")
                    Exit Sub
                End If


            Case 2 ' Es modificacion de Registro
                ' The edit layout has 33 slots. It drops the branch and customer, so every later
                ' field moves down two places compared with the insert layout, and the document
                ' key is appended at slot 32.
                ReDim Encabezado(32)

                Encabezado(0) = Glb_Id_Empresa.Trim
                Encabezado(1) = TxtConcepto.Text.Trim.ToUpper
                Encabezado(2) = CType(CboVendedor.SelectedValue, String)
                Encabezado(3) = Pub_FechayHora_Str(DpFecha.Value, 0)
                Encabezado(4) = CType(CboMoneda.SelectedValue, String)
                Encabezado(5) = txtTipoCambio.Text
                Encabezado(6) = txtImporte.Text
                Encabezado(7) = TxtImpIva.Text
                Encabezado(8) = txtTotal.Text
                Encabezado(9) = CType(cboUsoCfdi.SelectedValue, String)
                Encabezado(10) = CType(CboMetodoPago.SelectedValue, String)
                Encabezado(11) = CType(CboFormaPago.SelectedValue, String)
                Encabezado(12) = txtNoCtaPago.Text
                Encabezado(13) = txtCveProdServ.Text
                Encabezado(14) = CboUnidadVta.Text
                Encabezado(15) = CType(CboImpuestoArt.SelectedValue, String)
                Encabezado(16) = CType(CboTipoFactorArt.SelectedValue, String)
                Encabezado(17) = CType(CboTasaImpArt.SelectedValue, String)
                Encabezado(18) = ""
                Encabezado(19) = ""
                Encabezado(20) = CStr(0)
                Encabezado(21) = txtDirCli.Text
                Encabezado(22) = txtEntreCallesCli.Text
                Encabezado(23) = txtColoniaCli.Text
                Encabezado(24) = txtCiudadCli.Text
                Encabezado(25) = CmbEstadocli.Text
                Encabezado(26) = CType(CboPaisCli.SelectedValue, String)
                Encabezado(27) = txtCPCli.Text
                Encabezado(28) = Trim(txtObservaciones.Text)
                Encabezado(29) = CType(CboCuentas.SelectedValue, String)
                Encabezado(30) = CboBancos.Text
                Encabezado(31) = Trim(TxtReferencia.Text)
                Encabezado(32) = txtMovimiento.Text

                Dim Resp As Integer

                ' Answering No leaves the form in edit mode with its data intact.
                Resp = MsgBox("Deseas Modificar el Documento : " & Trim(txtMovimiento.Text) & " ?", vbYesNo + vbQuestion, "Confirmar")

                If Resp = vbNo Then
                    Exit Sub
                End If

                ' On the edit path, success is read from slot 0 rather than slot 2.
                iResultado = CLI_SP_ModificaANT_Captura(Encabezado)

                If Val(iResultado(0)) = 0 Then
                    MsgBox("El Documento  " & Trim(txtMovimiento.Text) & "  se ha modificado satisfactoriamente", vbInformation, "Anticipo")
                    iResEdoCta = CLI_SP_ActualizaCFDI_Relacionados(dtRelCfdi, txtMovimiento.Text, CType(cboTipoRelacionCFDI.SelectedValue, String), dtAplicaciones)
                    If Val(iResEdoCta(0)) <> 0 Then
                        MsgBox("Error al intentar Relacionar los CFDI de la lista " & Trim(iResEdoCta(1)), vbInformation, "Error CFDI Relacionados")
                    End If

                Else
                    MsgBox("Error,el Documento no se actualizo verifique informacion  ", vbInformation, "Anticipo")
                    Exit Sub
                End If

        End Select


        ' Both successful paths, and any call outside modes 1 and 2, end here. This leaves capture
        ' mode, resets the controls and tabs, and refreshes the grid through RellenaGrid.
        AccionPedidoVenta = 0
        Call ActivaAcciones()
        Call DesActivaOpciones()
        Call DesActivaControles()
        Call ResetTABS()
        Call Reset()
        Call RellenaGrid()

    End Sub

    ''' <summary>
    ''' Acts only in capture mode with a non-blank customer code. It loads the customer's data for
    ''' the selected branch, refills the sellers for that customer and branch, and then runs
    ''' CargaDatosCliente, in that order.
    ''' </summary>
    Private Sub txtCliente_LostFocus(sender As Object, e As EventArgs) Handles TxtCliente.LostFocus
        If TxtCliente.Text.Trim.Length > 0 Then
            If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then

                CLI_SP_TraerDatosxClientexSucursal(Trim(cboSucursal.Text), Trim(TxtCliente.Text))

                pubRellenarCboVendedores(CboVendedor, False, RTrim$(TxtCliente.Text), Trim(cboSucursal.Text))

                CargaDatosCliente()
            End If
        End If
    End Sub

End Class
