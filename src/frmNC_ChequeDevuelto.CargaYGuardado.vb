' Loads, validates and saves client account documents whose CveTipoDocto is 'NC_CHQ_DEV', moving
' data between the CLI_EdoCta and Clientes tables and this form's controls. AccionPedidoVenta is
' the shared mode flag: 1 validates and inserts, 2 validates and modifies, and 0 is set again
' after a successful save or a cancel. Data is read over the shared Glb_cnnServer connection, and
' saves go through the CLI_SP_ helper functions, which receive positional string arrays. Client
' lookups fill Glb_ values that CargaDatosCliente then copies into the form, so the lookup always
' runs before the load.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


Partial Public Class frmNC_ChequeDevuelto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the form from the single document matching the company and key. It returns True and
    ''' sets iOpcEx1 to 1 only when a row was found; it returns False both when no row matches and
    ''' when an error occurs.
    ''' </summary>
    Public Function TraerDatosDocto(DoctoNCA As String) As Boolean
        ' Drd2 is declared below but scoped to the whole function, so if the failure happens
        ' before ExecuteReader, L0 sees Nothing and skips Close.
        On Error GoTo L0
        iOpcEx1 = 0
        Dim strSQL As String = ""


        ' Nullable SAT catalogue columns get fixed fallback codes through Coalesce, so the
        ' SelectedValue assignments further down always receive a value and never DBNull.
        strSQL += " Select Coalesce(Doc.TempAccion,'') as Accion,Coalesce(Doc.TempAutorizado,'') as Autorizado, coalesce(doc.version_cfdi,'0') as version_cfdi ,"
        strSQL += " doc.id_Sucursal,cve_documento,Doc.Fecha,Doc.tipodoc as Tipo,Doc.sEstatus AS ESTATUS,Doc.Referencia, "

        strSQL += " Coalesce(c.c_Pais,'MEX') as c_Pais, "
        strSQL += " Coalesce(doc.c_MetodoPago,'PUE') as c_MetodoPago,Coalesce(doc.c_FormaPago,'99') as c_FormaPago, "
        strSQL += " Coalesce(doc.c_UsoCFDI,'G02') as c_UsoCFDI,Coalesce(doc.c_Moneda,'MXN') as c_Moneda, "
        strSQL += " Coalesce(doc.c_tasa,'0.16') as c_Tasa,Coalesce(doc.c_tipoFactor,'Tasa') as c_tipoFactor,Coalesce(doc.c_impuesto,'002') as c_Impuesto,"
        strSQL += " doc.serie,doc.numero as Folio ,Doc.Id_Cliente,C.NOMBRE as NombreCliente,C.Rfc,doc.id_vendedor,"

        strSQL += " Coalesce(c.direccion,'') as direccion , Coalesce(c.entrecalles,'') entrecalles ,Coalesce(c.colonia,'') colonia, Coalesce(c.ciudad,'') ciudad, Coalesce(c.edo,'') edo, Coalesce(c.c_pais,'MEX') c_pais,Coalesce(c.CPostal,'') CPostal,"

        strSQL += " Concepto, doc.moneda, doc.tcambio, doc.importe, doc.iva, doc.total, doc.saldodocto,"

        strSQL += " coalesce(cfdi_uuid,'') as cfdi_uuid,coalesce(cfdi_canc_acuse,'') as cfdi_canc_acuse,"

        ' The four subqueries sum SaldoDocto over the client's ACTUALIZAD or REVOCADO movements in
        ' the same branch and currency. A due date tomorrow gives Datediff -1, which is counted as
        ' normal. A due date yesterday gives 1, which is counted as overdue. The credit balance
        ' counts only payments whose saldo is still negative.
        strSQL += " (select CoalEsce(Sum(d.SaldoDocto),0)  From CLI_EdoCta d where d.id_cliente = C.id_cliente and d.Id_Sucursal =doc.id_sucursal and d.moneda =doc.moneda and d.sEstatus IN ('ACTUALIZAD','REVOCADO') and D.CARGO>0) as saldoactual, "
        strSQL += " (select CoalEsce(Sum(d.SaldoDocto),0)  From CLI_EdoCta d where d.id_cliente = C.id_cliente and d.Id_Sucursal =doc.id_sucursal and d.moneda =doc.moneda and d.sEstatus IN ('ACTUALIZAD','REVOCADO') and Datediff(Day,d.fechavence,GETDATE())<=0 and D.CARGO>0) as saldoNormal, "
        strSQL += " (select CoalEsce(Sum(d.SaldoDocto),0)  From CLI_EdoCta d where d.id_cliente = C.id_cliente and d.Id_Sucursal =doc.id_sucursal and d.moneda =doc.moneda and d.sEstatus IN ('ACTUALIZAD','REVOCADO') and Datediff(Day,d.fechavence,GETDATE())>0 and D.CARGO>0)  As saldoVencido, "
        strSQL += " (select CoalEsce(Sum(d.SaldoDocto),0)  From CLI_EdoCta d where d.id_cliente = C.id_cliente and d.Id_Sucursal =doc.id_sucursal and d.moneda =doc.moneda and d.sEstatus IN ('ACTUALIZAD','REVOCADO') and D.abono>0 and d.saldodocto <0) as saldoafavor, "

        strSQL += " Doc.importe, Doc.iva, Doc.total,"
        strSQL += " Coalesce(Doc.Poliza,'') as Poliza,Coalesce(Doc.PolizaCancelacion,'') as PolizaCancelacion, "
        strSQL += " Doc.fum, Doc.id_usuario"
        strSQL += " From CLI_EdoCta  Doc "
        strSQL += " inner join Clientes C on Doc.id_cliente=C.id_cliente  "
        strSQL += " Where Doc.CveTipoDocto ='NC_CHQ_DEV' "
        strSQL += " And Doc.Id_Empresa = @Id_Empresa"
        strSQL += " And Doc.Cve_Documento = @Cve_Documento"
        Dim Cmd2 As New SqlCommand(strSQL, Glb_cnnServer)
        Cmd2.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa.Trim)
        Cmd2.Parameters.AddWithValue("@Cve_Documento", Trim(DoctoNCA))
        Dim Drd2 As SqlDataReader
        Drd2 = Cmd2.ExecuteReader

        TraerDatosDocto = False

        ' If more than one row matches, each row overwrites the controls, so the last row's values
        ' remain.
        If Drd2.HasRows Then

            While Drd2.Read
                DpFecha.Value = CDate(Drd2("Fecha"))
                cboSucursal.Text = Trim(Drd2("id_sucursal"))
                txtMovimiento.Text = Trim(Drd2("cve_documento"))
                txtFolio.Text = Trim(Drd2("Folio"))
                txtSerie.Text = Drd2("Serie").ToString.Trim
                ' Checked before TxtCliente is overwritten below, so iCambiaCliente reflects the
                ' client code that was on screen before loading.
                If TxtCliente.Text.Trim = "000000" Then iCambiaCliente = 1

                TxtConcepto.Text = Drd2("Concepto").ToString.Trim
                TxtCliente.Text = Trim(Drd2("Id_Cliente"))
                TxtRfcCliente.Text = Trim(Drd2("Rfc"))
                TxtNombreCliente.Text = Trim(Drd2("NombreCliente"))

                txtDirCli.Text = Trim(Drd2("Direccion"))
                txtCiudadCli.Text = Trim(Drd2("Ciudad"))
                txtEntreCallesCli.Text = Trim(Drd2("entrecalles"))
                txtColoniaCli.Text = Trim(Drd2("Colonia"))
                CmbEstadocli.Text = Trim(Drd2("edo"))
                CboPaisCli.SelectedValue = Trim(Drd2("c_Pais"))
                txtCPCli.Text = Trim(Drd2("CPostal"))


                CboMetodoPago.SelectedValue = Trim(Drd2("c_MetodoPago"))
                cboUsoCfdi.SelectedValue = Trim(Drd2("c_UsoCFDI"))
                CboFormaPago.SelectedValue = Drd2("c_FormaPago")
                CboMoneda.SelectedValue = Trim(Drd2("c_Moneda"))

                ' FormatCurrency uses the current culture with two decimals, so an importe of
                ' 1234.5 shows as something like $1,234.50.
                txtImporte.Text = FormatCurrency(Drd2("importe"), 2)
                TxtImpIva.Text = FormatCurrency(Drd2("iva"), 2)
                txtTotal.Text = FormatCurrency(Drd2("Total"), 2)
                txtTipoCambio.Text = Trim(Drd2("tcambio"))

                CboTipoFactorArt.SelectedValue = Trim(Drd2("c_tipoFactor"))
                ' c_Tasa is stored as text (default '0.16') and is converted to Decimal before
                ' selection, unlike the text codes around it.
                CboTasaImpArt.SelectedValue = CDec(Drd2("c_Tasa"))
                CboImpuestoArt.SelectedValue = Trim(Drd2("c_Impuesto"))

                ' The vendor list is rebuilt for this client and branch before id_vendedor is
                ' selected, so the selection is made against the refreshed items.
                pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Drd2("Id_Sucursal"))
                CboVendedor.SelectedValue = Drd2("id_vendedor")

                ' For version 3.3, the related CFDI fields are loaded and the reference box is
                ' hidden; for 3.2, the box is shown. Any other value, including the '0' default,
                ' leaves its visibility as it was.
                If Trim(Drd2("version_cfdi")) = "3.3" Then
                    TraerListCFDIRelacionados(txtMovimiento.Text)
                    gbReferencia.Visible = False

                ElseIf Trim(Drd2("version_cfdi")) = "3.2" Then
                    gbReferencia.Visible = True
                End If

                TxtSaldoActual.Text = FormatCurrency(Drd2("saldoactual"), 2)
                TxtSaldoNormal.Text = FormatCurrency(Drd2("saldoNormal"), 2)
                TxtSaldoVencido.Text = FormatCurrency(Drd2("saldoVencido"), 2)
                TxtSaldoPorAplicar.Text = FormatCurrency(Drd2("saldoafavor"), 2)

            End While
            TraerDatosDocto = True

            iOpcEx1 = 1




        End If

        Drd2.Close()
        Drd2 = Nothing

        Exit Function

L0:
        ' Error path: closes the reader if it was opened, reports the error and returns False.
        If Drd2 IsNot Nothing Then Drd2.Close()
        Drd2 = Nothing
        TraerDatosDocto = False

        MsgBox(Err.Description, , "Error ( TraerDatosDocto )")
    End Function

    ''' <summary>
    ''' Reads the CFDI documents related to Movimiento, with their serie and folio, into the single
    ''' set of invoice text boxes. With several related rows, the last one stays visible; with none,
    ''' the boxes are cleared. dtRelCfdi is emptied here, and this method adds no rows to it.
    ''' </summary>
    Public Sub TraerListCFDIRelacionados(Movimiento As String)
        On Error GoTo L0
        Dim strSQL As String = "  Select R.Cve_Documento,R.Cve_Documento_Rel,R.UUID_Rel , Coalesce(C.SerieFiscal,'') as Serie,C.Numero as Folio"
        strSQL += " FROM Cli_CFDI_Relacionados  R Inner join CLI_EdoCta C on R.Cve_Documento_Rel= C.Cve_Documento "
        strSQL += " where R.Cve_Documento = @Cve_Documento"

        Dim Cmd2 As New SqlCommand(strSQL, Glb_cnnServer)
        ' A Nothing argument is sent as an empty string rather than a null parameter.
        Cmd2.Parameters.AddWithValue("@Cve_Documento", If(Movimiento, ""))
        Dim Drd2 As SqlDataReader
        Drd2 = Cmd2.ExecuteReader
        dtRelCfdi.Rows.Clear()

        If Drd2.HasRows Then
            While Drd2.Read
                txtMovimientoFactura.Text = Trim(Drd2("Cve_Documento_Rel"))
                txtUUIDFact.Text = Trim(Drd2("UUID_Rel"))
                ' Serie is coalesced in the query, but Folio is not, so a null Numero raises an
                ' error that is handled at L0.
                txtSerieFactura.Text = Drd2("Serie")
                txtFolioFactura.Text = Drd2("Folio")
            End While

        Else
            txtMovimientoFactura.Text = ""
            txtUUIDFact.Text = ""
            txtSerieFactura.Text = ""
            txtFolioFactura.Text = ""
        End If
        Drd2.Close()
        Drd2 = Nothing

        Exit Sub
L0:
        ' Restores the cursor in case the caller had set a wait cursor before the failure.
        Me.Cursor = Cursors.Default
        If Drd2 IsNot Nothing Then Drd2.Close()
        Drd2 = Nothing
        MsgBox(Err.Description, , "Error ( TraerListCFDIRelacionados )")
    End Sub

    ''' <summary>
    ''' Validates and then saves according to AccionPedidoVenta. Each failed check shows a message
    ''' and stops, and most of them also move focus to the offending control. The checks run in
    ''' order, so only the first problem is reported.
    ''' </summary>
    Private Sub CmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles CmdAceptar.Click
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
            If TxtCliente.Text.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una cotizacion sin haber especificado el cliente, Verifica Codigo de Cliente Para Continuar", vbCritical, "Cliente Incorrecto para Cotizacion")
                TxtCliente.Focus()
                Exit Sub
            End If
            If Glb_Id_Empresa.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una cotizacion sin haber especificado la Empresa, Favor de Verificar", vbCritical, "Empresa Incorrecta")
                Exit Sub
            End If
            If cboSucursal.Text.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una cotizacion sin haber especificado la sucursal, Favor de Verificar", vbCritical, "Sucursal Incorrecta")
                cboSucursal.Focus()
                Exit Sub
            End If

            If TxtConcepto.Text.Trim.Length <= 0 Then
                MsgBox("El Campo Concepto es obligatorio", vbCritical, "Concepto Incorrecto")
                TxtConcepto.Focus()
                Exit Sub
            End If
            If (CboVendedor.Text.Trim.Length <= 0) Or (Len(RTrim(CboVendedor.SelectedValue)) <= 0) Then
                MsgBox("Debes especificar un Agente de Ventas", vbCritical, "Agente de Ventas Incorrecto")
                CboVendedor.Focus()
                Exit Sub
            End If
            If (CboMetodoPago.Text.Trim.Length <= 0) Or (Len(RTrim(CboMetodoPago.SelectedValue)) <= 0) Then
                MsgBox("El Metodo de Pago no ha sido especificado", vbCritical, "Metodo de Pago Incorrecto")
                CboMetodoPago.Focus()
                Exit Sub
            End If

            ' A missing payment form is not reported: the first item is selected and the click
            ' ends, so the user must press Aceptar again.
            If (CboFormaPago.Text.Trim.Length <= 0) Or (Len(RTrim(CboFormaPago.SelectedValue)) <= 0) Then
                CboFormaPago.SelectedIndex = 0
                Return
            End If

            ' The address group is made visible so that the postal code or country field being
            ' focused can be seen.
            If Len(RTrim(txtCPCli.Text)) <= 0 Then
                MsgBox("El Codigo Postal es Obligatorio", vbCritical, "Codigo Postal Incorrecto")
                gBoxDomicilio.Visible = True
                txtCPCli.Focus()
                Exit Sub
            End If
            If Len(RTrim(CboPaisCli.Text)) <= 0 Then
                MsgBox("El Campo Pais es Obligatorio", vbCritical, "Pais Incorrecto")
                gBoxDomicilio.Visible = True
                CboPaisCli.Focus()
                Exit Sub
            End If
        End If


        ' Inside this method the local array named Err hides the VB Err object. strSQL(34) has 35
        ' slots, of which case 1 fills indices 0 to 33.
        Dim strSQL(34) As String
        Dim Err(4) As String
        Dim Numero(2) As String

        Select Case AccionPedidoVenta
            Case 1

                ' The values are passed by position, so the receiving function depends on this
                ' exact index order. Numeric 0 at index 22 is stored as the string "0".
                strSQL(0) = Glb_Id_Empresa.Trim
                strSQL(1) = cboSucursal.Text.Trim
                strSQL(2) = TxtCliente.Text.Trim
                strSQL(3) = TxtConcepto.Text.Trim.ToUpper
                strSQL(4) = CboVendedor.SelectedValue
                strSQL(5) = DpFecha.Text
                strSQL(6) = CboMoneda.SelectedValue
                strSQL(7) = txtTipoCambio.Text
                strSQL(8) = txtImporte.Text
                strSQL(9) = TxtImpIva.Text
                strSQL(10) = txtTotal.Text

                strSQL(11) = cboUsoCfdi.SelectedValue
                strSQL(12) = CboMetodoPago.SelectedValue
                strSQL(13) = CboFormaPago.SelectedValue
                strSQL(14) = txtCtaBancaria.Text

                strSQL(15) = txtCveProdServ.Text
                strSQL(16) = CboUnidadVta.Text
                strSQL(17) = CboImpuestoArt.SelectedValue
                strSQL(18) = CboTipoFactorArt.SelectedValue
                strSQL(19) = CboTasaImpArt.SelectedValue
                strSQL(20) = ""
                strSQL(21) = ""

                strSQL(22) = 0
                strSQL(23) = txtDirCli.Text
                strSQL(24) = txtEntreCallesCli.Text
                strSQL(25) = txtColoniaCli.Text
                strSQL(26) = txtCiudadCli.Text
                strSQL(27) = CmbEstadocli.Text
                strSQL(28) = CboPaisCli.SelectedValue
                strSQL(29) = txtCPCli.Text
                strSQL(30) = Trim(txtObservaciones.Text)
                strSQL(31) = ""
                strSQL(32) = ""
                strSQL(33) = txtMovimiento.Text

                ' On insert, the result holds the new document key in Err(0), the folio in Err(1)
                ' and a status in Err(2). Val of an empty or non-numeric status is also 0, which
                ' this code treats as success.
                Err = CLI_SP_InsertaCHQ_DEVUELTO_Captura(strSQL, dtRelCfdi)
                If Val(Err(2)) = 0 Then
                    txtMovimiento.Text = Err(0)
                    txtFolio.Text = Err(1)
                    MsgBox("El Movimiento " & Trim(txtMovimiento.Text) & "   Ha Sido Dado De Alta Correctamente", vbInformation, "Nota de CARGO")
                    Me.Cursor = Cursors.Default
                    AccionPedidoVenta = 0

                Else
                    MsgBox("El Movimiento no pudo registrarse Correctamente, verifique informacion e intente nuevamente ", vbInformation, "Nota de CARGO")
                    Exit Sub
                End If

            Case 2

                ' ReDim without Preserve discards the insert values. The modify array has 23
                ' slots, with 0 to 21 used, and it omits the branch, client, currency, dates and
                ' payment codes. The document key goes last, at index 21.
                ReDim strSQL(22)

                strSQL(0) = Glb_Id_Empresa.Trim
                strSQL(1) = TxtConcepto.Text.Trim.ToUpper
                strSQL(2) = txtImporte.Text
                strSQL(3) = TxtImpIva.Text
                strSQL(4) = txtTotal.Text

                strSQL(5) = txtCveProdServ.Text
                strSQL(6) = CboUnidadVta.Text
                strSQL(7) = CboImpuestoArt.SelectedValue
                strSQL(8) = CboTipoFactorArt.SelectedValue
                strSQL(9) = CboTasaImpArt.SelectedValue
                strSQL(10) = ""
                strSQL(11) = ""

                strSQL(12) = 0
                strSQL(13) = txtDirCli.Text
                strSQL(14) = txtEntreCallesCli.Text
                strSQL(15) = txtColoniaCli.Text
                strSQL(16) = txtCiudadCli.Text
                strSQL(17) = CmbEstadocli.Text
                strSQL(18) = CboPaisCli.SelectedValue
                strSQL(19) = txtCPCli.Text
                strSQL(20) = Trim(txtObservaciones.Text)
                strSQL(21) = txtMovimiento.Text


                ' Answering No leaves the mode at 2 and keeps the edited values on screen.
                If MsgBox("Deseas Modificar el Documento : " & Trim(txtMovimiento.Text) & " ?", vbQuestion + vbYesNo, "Confirmar") = vbNo Then Exit Sub



                Err = CLI_SP_ModificaCHQ_DEVUELTO_Captura(strSQL)
                ' The modify result carries its status in Err(0), not Err(2) as on insert.
                If Val(Err(0)) = 0 Then
                    MsgBox("El Documento  " & Trim(txtMovimiento.Text) & "  se ha modificado satisfactoriamente", vbInformation, "Nota CARGO")
                Else
                    MsgBox("Error,el Documento no se actualizo verifique informacion  ", vbInformation, "Nota CARGO")
                    Exit Sub
                End If
        End Select

        ' Reached only after a successful save, because both failure branches exit early and keep
        ' the data for a retry. The form is then cleared, the controls and tabs are reset, and the
        ' grid is reloaded.
        AccionPedidoVenta = 0
        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        ResetTABS()
        RellenaGrid()

    End Sub
    ''' <summary>
    ''' Client lookup runs only while inserting or modifying and only for a non-empty code. It uses
    ''' the branch already chosen, so the branch should be set before the client.
    ''' </summary>
    Private Sub txtCliente_LostFocus(sender As System.Object, e As System.EventArgs) Handles TxtCliente.LostFocus

        If TxtCliente.Text.Trim.Length > 0 Then
            If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
                CLI_SP_TraerDatosxClientexSucursal(Trim(cboSucursal.Text), Trim(TxtCliente.Text))
                pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(cboSucursal.Text))

                CargaDatosCliente()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies the Glb_ client values into the form when Glb_iExisteCliente is 1; otherwise it
    ''' clears the whole form through Reset.
    ''' </summary>
    Private Sub CargaDatosCliente()
        On Error GoTo L0

        If Glb_iExisteCliente = 1 Then

            TxtNombreCliente.Text = Glb_NombreCliente
            TxtRfcCliente.Text = Glb_RfcCliente
            txtEstatusCliente.Text = Glb_EstadoCliente
            ' Val returns 0 for a non-numeric plazo, so iPlazo becomes 0 instead of raising an
            ' error.
            iPlazo = CInt(Val(Glb_PlazoCliente))

            Dim myMetodoPago As String
            myMetodoPago = Glb_c_MetodoDePagoCliente
            ' When the client has no UsoCFDI, the value 0 is selected instead of a code.
            cboUsoCfdi.SelectedValue = IIf(Trim(Glb_c_UsoCFDI) = "", 0, Glb_c_UsoCFDI)


            iPrecioxCliente = GLB_ListaPrecioCliente
            txtDirCli.Text = Glb_DireccionFCliente
            txtEntreCallesCli.Text = Glb_EntreCallesFCliente
            txtColoniaCli.Text = Glb_ColoniaFCliente
            txtNumDirCli.Text = Glb_NoExteriorFCliente
            txtCiudadCli.Text = Glb_CiudadFCliente
            CmbEstadocli.Text = Glb_EstadoFCliente
            txtCPCli.Text = Glb_CodigoPostalFCliente
            CboPaisCli.SelectedValue = Glb_c_PaisFCliente
            CboFormaPago.SelectedValue = Glb_c_FormaDePagoCliente
            txtCtaBancaria.Text = Glb_NumCtaPagoCliente
            ' SelectedValue is set first, and Text is then set to the vendor name, which can move
            ' the selection to a list item with that display text.
            CboVendedor.SelectedValue = Glb_Id_VendedorCliente
            CboVendedor.Text = Glb_Nom_VendedorCliente


            TxtSaldoActual.Text = FormatCurrency(GLB_SaldoActual, 2)
            TxtSaldoNormal.Text = FormatCurrency(GLB_SaldoNormal, 2)
            TxtSaldoVencido.Text = FormatCurrency(GLB_SaldoVencido, 2)
            TxtSaldoPorAplicar.Text = FormatCurrency(GLB_SaldoaVafor, 2)

            Glb_iExisteCliente = 1
        Else
            Reset()
        End If

        Exit Sub
L0:
        MsgBox(Err.Number.ToString & Err.Description)
    End Sub



    ''' <summary>
    ''' Abandons any insert or modify: the grid is reloaded, the mode returns to 0, and the controls
    ''' are reset to browsing, with Salir enabled and the browse title restored.
    ''' </summary>
    Private Sub CmdCancela_Click(sender As System.Object, e As System.EventArgs) Handles CmdCancela.Click

        RellenaGrid()

        'LIMPIAR CONTROLES
        AccionPedidoVenta = 0
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        Reset()
        ResetTABS()
        CmdSalir.Enabled = True
        Me.Text = My.Application.Info.ProductName & " Consulta de Documentos de Clientes "
        Exit Sub
    End Sub

    Private Sub DpFecha_ValueChanged(sender As System.Object, e As System.EventArgs) Handles DpFecha.ValueChanged

    End Sub


    Private Sub BtnBuscarCliente_Click(sender As System.Object, e As System.EventArgs) Handles BtnBuscarCliente.Click

        ' An error from the dialog, lookup or loading is reported, and the remaining steps are
        ' skipped.
        On Error GoTo Errs

        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then

            ' ShowDialog blocks until the selection form closes; the client code is then read from
            ' Glb_IdCliente, followed by the same lookup, vendor refill and load as
            ' txtCliente_LostFocus.
            frmSelCliente.ShowDialog()
            TxtCliente.Text = Glb_IdCliente
            CLI_SP_TraerDatosxClientexSucursal(Trim(cboSucursal.Text), Trim(TxtCliente.Text))
            pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(cboSucursal.Text))

            CargaDatosCliente()
        End If
        Exit Sub
Errs:
        MsgBox(Err.Number.ToString & Err.Description)
    End Sub

End Class
