' Cancels, loads and saves charge-note documents (CveTipoDocto 'NCARGO' in CLI_EdoCta) for this
' form. cmdEliminar_Click either cancels the selected grid row directly or opens a prefilled
' cancellation-authorization dialog, depending on the row's status. TraerDatosDocto reads one
' document joined with its client into the form controls and computes the client's balances, and
' it calls TraerListCFDIRelacionados for version 3.3 documents. CmdAceptar_Click validates the
' controls and then, according to the form-level AccionPedidoVenta (1 or 2), packs them into a
' positional string array for the insert or modify wrapper. All queries run on the shared
' Glb_cnnServer connection.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Guifreaks.Navigationbar
Imports System.ComponentModel
Imports System.Web
Imports Newtonsoft.Json
Imports lib_r

Partial Public Class frmNotaCargo
  Inherits System.Windows.Forms.Form


  ''' <summary>
  ''' Sets the form mode to 4 first, so it stays 4 even when the routine exits early. From here on,
  ''' any runtime error jumps to SalirError and is shown to the user.
  ''' </summary>
  Private Sub cmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
    AccionPedidoVenta = 4
    On Error GoTo SalirError
    Dim iRow As Integer
    Dim sNcargo As String
    Dim sDocto As String
    iRow = Grid.CurrentRow.Index
    ' A negative index means no usable row. Nothing below runs, and no status lookup is attempted.
    If iRow < 0 Then
      MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
      Exit Sub
    End If
    sNcargo = Grid.Rows(iRow).Cells("ColCve_Documento").Value

    'Buscar si existe Factura
    Dim DatosDoc(5) As String
    ' Only slots 1, 2, 4 and 5 of the returned array are read: status, related document,
    ' authorization and action. sAutorizado and sAccion are form-level fields, so this call
    ' overwrites them for other code.
    DatosDoc = DameEstatusCLI_EdoCta(sNcargo)
    Dim sEstatus As String
    sEstatus = DatosDoc(1)
    sDocto = DatosDoc(2)
    sAutorizado = DatosDoc(4)
    sAccion = DatosDoc(5)

    ' A pending request does not block a new one. Only answering No stops the routine, and Yes
    ' falls through to the normal status check.
    If ExisteCliSolicitudAutorizacion(sNcargo, "CLI_EdoCta", "CANCELAR") = True Then
      Dim iResp1 As MsgBoxResult
      iResp1 = MsgBox("Ya existe una Solicitud de Cancelacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", vbQuestion + vbYesNo, "Solicitud de Autorizacion ")
      If iResp1 = MsgBoxResult.No Then
        Exit Sub
      End If
    End If

    ' The comparison trims and upper-cases the status, so " captura" also counts. Only CAPTURA
    ' documents are cancelled on the spot, and every other status goes to the authorization
    ' request.
    If UCase(Trim(sEstatus)) = "CAPTURA" Then
      Dim iResp As MsgBoxResult
      iResp = MsgBox("Deseas Cancelar  el Documento : " & Trim(sNcargo) & " ?", vbQuestion + vbYesNo, "Confirmar")
      If iResp = MsgBoxResult.No Then
        Exit Sub
      End If


      '---- Inserta Log a proceso 
      Dim sMotivoCancel As String

      ' InputBox returns an empty string when the user presses Cancel. The trimmed-length test
      ' below therefore treats Cancel and a blank reason the same way.
      sMotivoCancel = InputBox("Razon de Cancelacion:", "Cancelar Movimiento : " & sNcargo.Trim)
      If sMotivoCancel.Trim.Length = 0 Then
        MsgBox("La operacion solicitada ha sido cancelada ", MsgBoxStyle.Information, "Cancelacion de Movimiento")
        Exit Sub
      End If

      ' The limit applies to the trimmed text. A 200-character reason passes and a 201-character
      ' one is rejected.
      If sMotivoCancel.Trim.Length > 200 Then
        MsgBox("La Razon de cancelacion  es demasiado extensa, intente nuevamente ", MsgBoxStyle.Information, "Cancelacion de Movimiento")
        Exit Sub
      End If

      ' On False the routine exits without a message of its own, so any error text has to come
      ' from the wrapper.
      If CLI_SP_CancelaNotaCreditoCargo(sNcargo.Trim, sMotivoCancel.Trim) = False Then
        Exit Sub
      End If

      MsgBox("El movimiento " & sNcargo.Trim & " se cancelo satisfactoriamente ", MsgBoxStyle.Exclamation, "Atencion")

      ' Reloads the grid so the cancelled row shows its new state.
      RellenaGrid()

      Exit Sub
    Else 'Solicitar Autorizacipn de Cancelacion
      ' Fills the default instance of the request form from the selected row. txtDocumento gets
      ' the related document from the status lookup, while txtMovimiento gets this row's own key.
      FrmCliSolicitaCancelacion.txtTipoAutorizacion.Text = "CANCELAR"
      FrmCliSolicitaCancelacion.txtDocumento.Text = sDocto
      FrmCliSolicitaCancelacion.txtId_Cliente.Text = Grid.Rows(iRow).Cells("ColCliente").Value
      FrmCliSolicitaCancelacion.TxtCliente.Text = Grid.Rows(iRow).Cells("ColNombreCliente").Value
      FrmCliSolicitaCancelacion.txt_Id_Sucursal.Text = Grid.Rows(iRow).Cells("ColSucursal").Value
      FrmCliSolicitaCancelacion.txtTotal.Text = Grid.Rows(iRow).Cells("ColTotal").Value
      FrmCliSolicitaCancelacion.txtTabla.Text = "CLI_EdoCta"
      FrmCliSolicitaCancelacion.txtDeptoAutoriza.Text = "CONTROL"
      FrmCliSolicitaCancelacion.txtMovimiento.Text = sNcargo
      FrmCliSolicitaCancelacion.txtConcepto.Text = Grid.Rows(iRow).Cells("ColConcepto").Value
      ' Timestamp is day-first with 24-hour time, e.g. 05/03/2024 14:07:09.
      FrmCliSolicitaCancelacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")


      FrmCliSolicitaCancelacion.BackColor = Color.Maroon
      FrmCliSolicitaCancelacion.Opacity = 0.9
      ' Modal, so this routine waits until the dialog closes. The grid is not refreshed
      ' afterwards.
      FrmCliSolicitaCancelacion.ShowDialog()
      Exit Sub
    End If
' Reached only through On Error, because both branches above end with Exit Sub.
SalirError:
    MsgBox(Err.Description, vbOKOnly, "Error ( Cancelar Cotizacion )")
  End Sub

  ''' <summary>
  ''' Returns True and sets iOpcEx1 to 1 only when a matching NCARGO row exists for the current
  ''' company. Otherwise both stay at their reset values, False and 0.
  ''' </summary>
  Public Function TraerDatosDocto(ByVal DoctoNCA As String) As Boolean
    On Error GoTo SalirError
    iOpcEx1 = 0
    Dim sSql As String = ""
    ' Each Coalesce supplies a default when the column is null, e.g. currency 'MXN' or rate
    ' '0.16'. This way the combo boxes below always receive a value.
    sSql = sSql & " Select Coalesce(Doc.TempAccion,'') as Accion,Coalesce(Doc.TempAutorizado,'') as Autorizado, coalesce(doc.version_cfdi,'0') as version_cfdi ,"
    sSql = sSql & " doc.id_Sucursal,cve_documento,Doc.Fecha,Doc.tipodoc as Tipo,Doc.sEstatus AS ESTATUS,Doc.Referencia, "
    sSql = sSql & " Coalesce(c.c_Pais,'MEX') as c_Pais, "
    sSql = sSql & " Coalesce(doc.c_MetodoPago,'PUE') as c_MetodoPago,Coalesce(doc.c_FormaPago,'99') as c_FormaPago, "
    sSql = sSql & " Coalesce(doc.c_UsoCFDI,'G02') as c_UsoCFDI,Coalesce(doc.c_Moneda,'MXN') as c_Moneda, "
    sSql = sSql & " Coalesce(doc.c_tasa,'0.16') as c_Tasa,Coalesce(doc.c_tipoFactor,'Tasa') as c_tipoFactor,Coalesce(doc.c_impuesto,'002') as c_Impuesto,"
    sSql = sSql & " doc.serie,doc.numero as Folio ,Doc.Id_Cliente,C.NOMBRE as NombreCliente,C.Rfc,doc.id_vendedor,"
    sSql = sSql & " Coalesce(c.direccion,'') as direccion , Coalesce(c.entrecalles,'') entrecalles ,Coalesce(c.colonia,'') colonia, Coalesce(c.ciudad,'') ciudad, Coalesce(c.edo,'') edo, Coalesce(c.c_pais,'MEX') c_pais,Coalesce(c.CPostal,'') CPostal,"
    sSql = sSql & " Concepto, doc.moneda, doc.tcambio, doc.importe, doc.iva, doc.total, doc.saldodocto,"
    sSql = sSql & " coalesce(cfdi_uuid,'') as cfdi_uuid,coalesce(cfdi_canc_acuse,'') as cfdi_canc_acuse,"
    ' The four subqueries sum SaldoDocto over the client's documents in the same branch and
    ' currency whose status is ACTUALIZAD or REVOCADO. A charge due yesterday gives DATEDIFF = 1 >
    ' 0 and counts as overdue, while one due today gives 0 and counts as normal. Charges with a
    ' null due date appear in saldoactual but in neither of the other two.
    sSql = sSql & " (select CoalEsce(Sum(d.SaldoDocto),0)  From CLI_EdoCta d where d.id_cliente = C.id_cliente and d.Id_Sucursal =doc.id_sucursal and d.moneda =doc.moneda and d.sEstatus IN ('ACTUALIZAD','REVOCADO') and D.CARGO>0) as saldoactual, "
    sSql = sSql & " (select CoalEsce(Sum(d.SaldoDocto),0)  From CLI_EdoCta d where d.id_cliente = C.id_cliente and d.Id_Sucursal =doc.id_sucursal and d.moneda =doc.moneda and d.sEstatus IN ('ACTUALIZAD','REVOCADO') and Datediff(Day,d.fechavence,GETDATE())<=0 and D.CARGO>0) as saldoNormal, "
    sSql = sSql & " (select CoalEsce(Sum(d.SaldoDocto),0)  From CLI_EdoCta d where d.id_cliente = C.id_cliente and d.Id_Sucursal =doc.id_sucursal and d.moneda =doc.moneda and d.sEstatus IN ('ACTUALIZAD','REVOCADO') and Datediff(Day,d.fechavence,GETDATE())>0 and D.CARGO>0)  As saldoVencido, "

    ' Credit balance: credit rows (abono > 0) whose remaining balance is negative.
    sSql = sSql & " (select CoalEsce(Sum(d.SaldoDocto),0)  From CLI_EdoCta d where d.id_cliente = C.id_cliente and d.Id_Sucursal =doc.id_sucursal and d.moneda =doc.moneda and d.sEstatus IN ('ACTUALIZAD','REVOCADO') and D.abono>0 and d.saldodocto <0) as saldoafavor, "


    sSql = sSql & " Doc.importe, Doc.iva, Doc.total,"
    sSql = sSql & " Coalesce(Doc.Poliza,'') as Poliza,Coalesce(Doc.PolizaCancelacion,'') as PolizaCancelacion, "
    sSql = sSql & " Doc.fum, Doc.id_usuario"

    sSql = sSql & " From CLI_EdoCta  Doc "

    sSql = sSql & " inner join Clientes C on Doc.id_cliente=C.id_cliente"

    sSql = sSql & " Where Doc.CveTipoDocto ='NCARGO' "
    sSql = sSql & " And Doc.Id_Empresa = @Id_Empresa"
    sSql = sSql & " And Doc.Cve_Documento = @Cve_Documento"
    ' Company and key are passed as parameters rather than concatenated into the SQL text.
    Dim Comando As New SqlClient.SqlCommand(sSql, Glb_cnnServer)
    Comando.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa.Trim)
    Comando.Parameters.AddWithValue("@Cve_Documento", Trim(DoctoNCA))
    'Ejecutamos el DataReader 
    Dim LectorPedidos As SqlDataReader = Comando.ExecuteReader
    TraerDatosDocto = False

    If LectorPedidos.HasRows Then

      ' A key is expected to match one row. If several match, the last one read overwrites the
      ' controls.
      Do While LectorPedidos.Read

        DpFecha.Value = CDate(LectorPedidos.Item("Fecha"))
        cboSucursal.Text = Trim(LectorPedidos.Item("id_sucursal"))
        txtMovimiento.Text = Trim(LectorPedidos.Item("cve_documento"))
        txtFolio.Text = Trim(LectorPedidos.Item("Folio"))
        txtSerie.Text = LectorPedidos.Item("Serie").ToString.Trim
        ' Checks the client box before it is overwritten a few lines below. Moving that assignment
        ' above this test would change when iCambiaCliente is set.
        If (TxtCliente.Text.Trim = "000000") Then
          iCambiaCliente = 1
        End If
        TxtConcepto.Text = LectorPedidos.Item("Concepto").ToString.Trim()
        TxtCliente.Text = Trim(LectorPedidos.Item("Id_Cliente"))
        TxtRfcCliente.Text = Trim(LectorPedidos.Item("Rfc"))
        TxtNombreCliente.Text = Trim(LectorPedidos.Item("NombreCliente"))
        txtDirCli.Text = Trim(LectorPedidos.Item("Direccion"))
        txtCiudadCli.Text = Trim(LectorPedidos.Item("Ciudad"))
        txtEntreCallesCli.Text = Trim(LectorPedidos.Item("entrecalles"))
        txtColoniaCli.Text = Trim(LectorPedidos.Item("Colonia"))
        CmbEstadocli.Text = Trim(LectorPedidos.Item("edo"))
        CboPaisCli.SelectedValue = Trim(LectorPedidos.Item("c_Pais"))
        txtCPCli.Text = Trim(LectorPedidos.Item("CPostal"))

        CboMetodoPago.SelectedValue = Trim(LectorPedidos.Item("c_MetodoPago"))

        cboUsoCfdi.SelectedValue = Trim(LectorPedidos.Item("c_UsoCFDI"))
        ' Unlike the neighbouring combos, this value is assigned without Trim.
        CboFormaPago.SelectedValue = LectorPedidos.Item("c_FormaPago")

        CboMoneda.SelectedValue = Trim(LectorPedidos.Item("c_Moneda"))
        txtImporte.Text = FormatCurrency(LectorPedidos.Item("importe"), 2)
        TxtImpIva.Text = FormatCurrency(LectorPedidos.Item("iva"), 2)
        txtTotal.Text = FormatCurrency(LectorPedidos.Item("Total"), 2)
        txtTipoCambio.Text = Trim(LectorPedidos.Item("tcambio"))
        CboTipoFactorArt.SelectedValue = Trim(LectorPedidos.Item("c_tipoFactor"))
        ' CDec turns the coalesced rate text, e.g. '0.16', into 0.16D, so the combo matches it as
        ' a decimal.
        CboTasaImpArt.SelectedValue = CDec(LectorPedidos.Item("c_Tasa"))
        CboImpuestoArt.SelectedValue = Trim(LectorPedidos.Item("c_Impuesto"))

        ' Refills the vendor list for this client and branch first, so the stored id_vendedor can
        ' be found among the items when it is selected next.
        pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(cboSucursal.Text))

        CboVendedor.SelectedValue = LectorPedidos.Item("id_vendedor")

        ' Version 3.3 loads the related invoice fields and hides gbReferencia, and 3.2 shows it.
        ' Any other value, including the coalesced '0', leaves the group's visibility as it was.
        If Trim(LectorPedidos.Item("version_cfdi")) = "3.3" Then
          TraerListCFDIRelacionados(txtMovimiento.Text)
          gbReferencia.Visible = False
        ElseIf Trim(LectorPedidos.Item("version_cfdi")) = "3.2" Then
          gbReferencia.Visible = True
        End If



        TxtSaldoActual.Text = FormatCurrency(LectorPedidos.Item("saldoactual"), 2)
        TxtSaldoNormal.Text = FormatCurrency(LectorPedidos.Item("saldoNormal"), 2)
        TxtSaldoVencido.Text = FormatCurrency(LectorPedidos.Item("saldoVencido"), 2)
        TxtSaldoPorAplicar.Text = FormatCurrency(LectorPedidos.Item("saldoafavor"), 2)



      Loop
      TraerDatosDocto = True
      iOpcEx1 = 1
    End If

    LectorPedidos.Close()
    LectorPedidos = Nothing

  Exit Function
SalirError:
    ' The reader may be Nothing if the error happened before ExecuteReader, hence the check.
    If LectorPedidos IsNot Nothing Then LectorPedidos.Close()
    LectorPedidos = Nothing
    TraerDatosDocto = False
    MsgBox(Err.Description, vbOKOnly, "Error ( TraerDatosDocto )")

  End Function

  ''' <summary>
  ''' Fills the four related-invoice boxes for a movement. With several related rows the last one
  ''' wins, and with none the boxes are cleared.
  ''' </summary>
  Public Sub TraerListCFDIRelacionados(ByVal Movimiento As String)
    On Error GoTo SalirError
    Dim sSql As String

    sSql = "  Select R.Cve_Documento,R.Cve_Documento_Rel,R.UUID_Rel , Coalesce(C.SerieFiscal,'') as Serie,C.Numero as Folio"
    sSql = sSql & " FROM Cli_CFDI_Relacionados  R Inner join CLI_EdoCta C on R.Cve_Documento_Rel= C.Cve_Documento "
    sSql = sSql & " where R.Cve_Documento = @Cve_Documento"
    Dim Comando As New SqlClient.SqlCommand(sSql, Glb_cnnServer)
    ' A Nothing argument is sent as an empty string, which matches no rows and so clears the
    ' fields.
    Comando.Parameters.AddWithValue("@Cve_Documento", If(Movimiento, ""))
    'Ejecutamos el DataReader 
    Dim LectorPedidos As SqlDataReader = Comando.ExecuteReader

    ' The related-CFDI table is emptied here but is not refilled by this routine.
    dtRelCfdi.Rows.Clear()
    If LectorPedidos.HasRows Then

      Do While LectorPedidos.Read
        txtMovimientoFactura.Text = Trim(LectorPedidos.Item("Cve_Documento_Rel"))
        txtUUIDFact.Text = Trim(LectorPedidos.Item("UUID_Rel"))
        txtSerieFactura.Text = (LectorPedidos.Item("Serie"))
        txtFolioFactura.Text = LectorPedidos.Item("Folio")
      Loop

    Else
      txtMovimientoFactura.Text = ""
      txtUUIDFact.Text = ""
      txtSerieFactura.Text = ""
      txtFolioFactura.Text = ""

    End If

    LectorPedidos.Close()
    LectorPedidos = Nothing
    Exit Sub
SalirError:
    ' Restores the cursor in case the caller had set a busy cursor.
    Me.Cursor = Cursors.Default
    If LectorPedidos IsNot Nothing Then LectorPedidos.Close()
    LectorPedidos = Nothing
    MsgBox(Err.Description, vbOKOnly, "Error ( TraerListCFDIRelacionados )")
    Exit Sub
  End Sub

  Private Sub CmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAceptar.Click
    Dim DatosDoc(34) As String
    Dim Mensaje(4) As String
    Dim datos(2) As String

    ' Validation runs only for modes 1 and 2. Any other mode skips it, matches no Case below and
    ' goes straight to the reset at the end.
    If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then

      If TxtCliente.Text.Trim.Length <= 0 Then
        MsgBox("No es posible registrar una cotizacion sin haber especificado el cliente, Verifica Codigo de Cliente Para Continuar", MsgBoxStyle.Critical, "Cliente Incorrecto para Cotizacion")
        TxtCliente.Focus()
        Exit Sub
      End If

      If Glb_Id_Empresa.Trim.Length <= 0 Then
        MsgBox("No es posible registrar una cotizacion sin haber especificado la Empresa, Favor de Verificar", MsgBoxStyle.Critical, "Empresa Incorrecta")
        Exit Sub
      End If

      If cboSucursal.Text.Trim.Length <= 0 Then
        MsgBox("No es posible registrar una cotizacion sin haber especificado la sucursal, Favor de Verificar", MsgBoxStyle.Critical, "Sucursal Incorrecta")
        cboSucursal.Focus()
        Exit Sub
      End If

      If TxtConcepto.Text.Trim.Length <= 0 Then
        MsgBox("El Campo Concepto es obligatorio", MsgBoxStyle.Critical, "Concepto Incorrecto")
        TxtConcepto.Focus()
        Exit Sub
      End If

      ' Or evaluates both sides. Either blank text or no selected value is rejected, since RTrim
      ' of Nothing gives an empty string.
      If CboVendedor.Text.Trim.Length <= 0 Or Len(RTrim(CboVendedor.SelectedValue)) <= 0 Then
        MsgBox("Debes especificar un Agente de Ventas", MsgBoxStyle.Critical, "Agente de Ventas Incorrecto")
        CboVendedor.Focus()
        Exit Sub
      End If

      If CboMetodoPago.Text.Trim.Length <= 0 Or Len(RTrim(CboMetodoPago.SelectedValue)) <= 0 Then
        MsgBox("El Metodo de Pago no ha sido especificado", MsgBoxStyle.Critical, "Metodo de Pago Incorrecto")
        CboMetodoPago.Focus()
        Exit Sub
      End If

      ' With no valid payment form, the first item is selected and the routine exits without a
      ' message. The user has to press Accept again.
      If CboFormaPago.Text.Trim.Length <= 0 Or Len(RTrim(CboFormaPago.SelectedValue)) <= 0 Then
        CboFormaPago.SelectedIndex = 0
        Exit Sub
      End If

      ' Shows the address group so the user can see the missing field being focused.
      If Len(RTrim(txtCPCli.Text)) <= 0 Then
        MsgBox("El Codigo Postal es Obligatorio", MsgBoxStyle.Critical, "Codigo Postal Incorrecto")
        gBoxDomicilio.Visible = True
        txtCPCli.Focus()
        Exit Sub
      End If

      If Len(RTrim(CboPaisCli.Text)) <= 0 Then
        MsgBox("El Campo Pais es Obligatorio", MsgBoxStyle.Critical, "Pais Incorrecto")
        gBoxDomicilio.Visible = True
        CboPaisCli.Focus()
        Exit Sub
      End If

    End If


    Select Case AccionPedidoVenta

      Case 1

        ' Positional array of 34 slots, indexes 0 to 33. The order must match what
        ' CLI_SP_InsertaNCA_Captura reads, and slots 20, 21, 31 and 32 are sent empty and 22 as
        ' zero.
        DatosDoc(0) = Glb_Id_Empresa.Trim
        DatosDoc(1) = cboSucursal.Text.Trim
        DatosDoc(2) = TxtCliente.Text.Trim
        DatosDoc(3) = TxtConcepto.Text.Trim.ToUpper
        DatosDoc(4) = CboVendedor.SelectedValue
        DatosDoc(5) = Pub_FechayHora_Str(DpFecha.Value, 0)
        DatosDoc(6) = CboMoneda.SelectedValue
        DatosDoc(7) = txtTipoCambio.Text
        DatosDoc(8) = txtImporte.Text
        DatosDoc(9) = TxtImpIva.Text
        DatosDoc(10) = txtTotal.Text

        DatosDoc(11) = cboUsoCfdi.SelectedValue
        DatosDoc(12) = CboMetodoPago.SelectedValue
        DatosDoc(13) = CboFormaPago.SelectedValue
        DatosDoc(14) = txtCtaBancaria.Text

        DatosDoc(15) = txtCveProdServ.Text
        DatosDoc(16) = CboUnidadVta.Text
        DatosDoc(17) = CboImpuestoArt.SelectedValue
        DatosDoc(18) = CboTipoFactorArt.SelectedValue 'Tasa, Cuota, Exento
        ' The test is on the numeric value of the text. "0.00" gives Val = 0 and stores 0, while
        ' "0.16" stores the combo's SelectedValue.
        DatosDoc(19) = IIf(Val(CboTasaImpArt.Text) = 0, 0, CboTasaImpArt.SelectedValue)
        DatosDoc(20) = ""
        DatosDoc(21) = ""
        DatosDoc(22) = 0
        DatosDoc(23) = txtDirCli.Text
        DatosDoc(24) = txtEntreCallesCli.Text
        DatosDoc(25) = txtColoniaCli.Text
        DatosDoc(26) = txtCiudadCli.Text
        DatosDoc(27) = CmbEstadocli.Text
        DatosDoc(28) = CboPaisCli.SelectedValue
        DatosDoc(29) = txtCPCli.Text
        DatosDoc(30) = Trim(txtObservaciones.Text)
        DatosDoc(31) = ""
        DatosDoc(32) = ""
        DatosDoc(33) = txtMovimiento.Text

        ' Mensaje(2) = 0 signals success. Slots 0 and 1 then carry the new movement key and folio,
        ' which are shown on the form.
        Mensaje = CLI_SP_InsertaNCA_Captura(DatosDoc)

        If Val(Mensaje(2)) = 0 Then
          txtMovimiento.Text = Mensaje(0)
          txtFolio.Text = Mensaje(1)
          MsgBox("El Movimiento " & Trim(txtMovimiento.Text) & "   Ha Sido Dado De Alta Correctamente", MsgBoxStyle.Information, "Nota de CARGO")
          Me.Cursor = Cursors.Default
          AccionPedidoVenta = 0
        Else
          MsgBox("El Movimiento no pudo registrarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "Nota de CARGO")
          Exit Sub
        End If

      Case 2
        ' Mode 2 replaces the array with 22 slots in a different layout. It has no branch, client,
        ' vendor, date, currency or CFDI-use fields, and the movement key goes in slot 21.
        DatosDoc = New String(22) {}

        DatosDoc(0) = Glb_Id_Empresa.Trim
        DatosDoc(1) = TxtConcepto.Text.Trim.ToUpper
        DatosDoc(2) = txtImporte.Text
        DatosDoc(3) = TxtImpIva.Text
        DatosDoc(4) = txtTotal.Text

        DatosDoc(5) = txtCveProdServ.Text
        DatosDoc(6) = CboUnidadVta.Text
        DatosDoc(7) = CboImpuestoArt.SelectedValue
        DatosDoc(8) = CboTipoFactorArt.SelectedValue 'Tasa, Cuota, Exento
        ' Unlike the insert case, this only tests for blank text. "0.00" therefore sends the
        ' SelectedValue rather than 0.
        DatosDoc(9) = IIf(Len(Trim(CboTasaImpArt.Text)) = 0, 0, CboTasaImpArt.SelectedValue)
        DatosDoc(10) = ""
        DatosDoc(11) = ""
        DatosDoc(12) = 0
        DatosDoc(13) = txtDirCli.Text
        DatosDoc(14) = txtEntreCallesCli.Text
        DatosDoc(15) = txtColoniaCli.Text
        DatosDoc(16) = txtCiudadCli.Text
        DatosDoc(17) = CmbEstadocli.Text
        DatosDoc(18) = CboPaisCli.SelectedValue
        DatosDoc(19) = txtCPCli.Text
        DatosDoc(20) = Trim(txtObservaciones.Text)
        DatosDoc(21) = txtMovimiento.Text

        Dim iResp As MsgBoxResult
        ' The array is built before asking, but answering No exits without calling the wrapper and
        ' leaves the form as it is.
        iResp = MsgBox("Deseas Modificar el Documento : " & Trim(txtMovimiento.Text) & " ?", vbQuestion + vbYesNo, "Confirmar")
        If iResp = MsgBoxResult.No Then
          Exit Sub
        End If

        Mensaje = CLI_SP_ModificaNCA_Captura(DatosDoc)
        ' In this wrapper success is signalled in slot 0, not slot 2 as for the insert.
        If Val(Mensaje(0)) = 0 Then
          MsgBox("El Documento  " & Trim(txtMovimiento.Text) & "  se ha modificado satisfactoriamente", MsgBoxStyle.Information, "Nota CARGO")
        Else
          MsgBox("Error,el Documento no se actualizo verifique informacion  ", MsgBoxStyle.Information, "Nota CARGO")
          Exit Sub
        End If

    End Select

    ' Reached after a successful insert or modify, or for any mode other than 1 or 2. Failures
    ' exit earlier, so the user's input stays on the form.
    AccionPedidoVenta = 0
    Reset()
    ActivaAcciones()
    DesActivaOpciones()
    DesActivaControles()
    ResetTABS()
    RellenaGrid()

  End Sub

End Class
