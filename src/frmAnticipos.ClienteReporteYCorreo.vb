' Shows and acts on customer advance-payment documents (anticipos) in this form's capture and
' consultation modes. A customer lookup fills shared Glb_ globals, and CargaDatosCliente copies
' them into the capture controls. Grid clicks, printing and email buttons first ask
' DameEstatusCLI_EdoCta for the selected document's status array, then act only when that array
' marks the document as ANTICIPO. The selected key is kept in the shared field Cve_DoctoANT.
' AccionPedidoVenta holds the current mode and iSelectTab lets a tab change through, and ResetTABS
' and SSTab_Selecting must share them so that tabs change only when code asks for it.
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports torreVio.eFunciones
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmAnticipos
    Inherits Form

    ''' <summary>
    ''' Copies the customer data left in the Glb_ globals by the last lookup into the capture
    ''' controls, but only when Glb_iExisteCliente is 1; otherwise Reset clears the form. Any
    ''' runtime error jumps to hayerror, so the assignments after the failing one are skipped and
    ''' only the error number and description are shown.
    ''' </summary>
    Private Sub CargaDatosCliente()
        On Error GoTo hayerror
        If Glb_iExisteCliente = 1 Then
            TxtNombreCliente.Text = Trim(Glb_NombreCliente)
            TxtRfcCliente.Text = Trim(Glb_RfcCliente)
            txtEstatusCliente.Text = Trim(Glb_EstadoCliente)

            ' Val returns 0 for a blank or non-numeric term, so iPlazo is never left unset by bad
            ' text.
            iPlazo = Val(Trim(Glb_PlazoCliente))
            txtc_RegimenFiscal.Text = Trim(Glb_c_RegimenFiscalCli)
            txtRegimenFiscal.Text = Trim(Glb_RegimenFiscalCli)
            CatalogosSAT.pubRellenarCboUsoCFDI(cboUsoCfdi, Trim(txtc_RegimenFiscal.Text))
            Dim sLC_c_MetodoDePagoCliente As String = Glb_c_MetodoDePagoCliente

            CboFormaPago.SelectedValue = Glb_c_FormaDePagoCliente
            txtNoCtaPago.Text = Glb_NumCtaPagoCliente
            ' FormatCurrency with 2 decimals uses the current culture's currency format, so a
            ' balance of 1234.5 shows as something like $1,234.50.
            TxtSaldoActual.Text = FormatCurrency(GLB_SaldoActual, 2)
            TxtSaldoNormal.Text = FormatCurrency(GLB_SaldoNormal, 2)
            TxtSaldoVencido.Text = FormatCurrency(GLB_SaldoVencido, 2)
            TxtSaldoPorAplicar.Text = FormatCurrency(GLB_SaldoaVafor, 2)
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
            txtNoCtaPago.Text = Glb_NumCtaPagoCliente
            ' The salesperson combo was already refilled for this customer and branch by
            ' BtnBuscarCliente_Click, so the id chosen here comes from that list; the name is then
            ' written into the text as well.
            CboVendedor.SelectedValue = Glb_Id_VendedorCliente
            CboVendedor.Text = Glb_Nom_VendedorCliente
            ' A blank stored use code selects 0 instead of an empty string.
            cboUsoCfdi.SelectedValue = IIf(Trim(Glb_c_UsoCFDI) = "", 0, Glb_c_UsoCFDI)
            Glb_iExisteCliente = 1
        Else
            Reset()
        End If

        Exit Sub

hayerror:
        MsgBox(Err.Number.ToString & Err.Description)
    End Sub

    ''' <summary>
    ''' Returns the form to consultation mode. AccionPedidoVenta is set to 0 before ResetTABS runs,
    ''' and ResetTABS reads that value to move to the consultation tab.
    ''' </summary>
    Private Sub CmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click
        RellenaGrid()
        AccionPedidoVenta = 0
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        Reset()
        ResetTABS()
        CmdSalir.Enabled = True
        Me.Text = My.Application.Info.ProductName & " Consulta de Documentos de Clientes "
    End Sub

    Private Sub DpFecha_ValueChanged(sender As Object, e As EventArgs) Handles DpFecha.ValueChanged
        If iOpcEx1 = 1 Then  '1=Abrir usuarios , 0 Cerrar forma
        End If
    End Sub

    ''' <summary>
    ''' The customer can be searched only in capture modes 1 and 2; in any other mode the button
    ''' does nothing.
    ''' </summary>
    Private Sub BtnBuscarCliente_Click(sender As Object, e As EventArgs) Handles BtnBuscarCliente.Click
        ' Errors are skipped, except a failed customer lookup, which stops before the
        ' customer's data is shown.
        On Error Resume Next
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
            frmSelCliente.ShowDialog()
            ' If the customer cannot be loaded for the chosen branch, the handler stops here, so
            ' neither the salesperson list nor the customer fields change.
            If Not CargaClientexSucursal(Trim(cboSucursal.Text), Trim(Glb_IdCliente)) Then Exit Sub
            TxtCliente.Text = Glb_IdCliente
            ' The salesperson list has to be filled before CargaDatosCliente runs, because that
            ' routine selects the customer's salesperson from this list.
            pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(cboSucursal.Text))
            CargaDatosCliente()
        End If

    End Sub

    ''' <summary>
    ''' Handles clicks on grid cells by column: ColAccion updates or cancels, ColAutorizado opens an
    ''' authorization request, and ColPoliza or ColCPoliza opens the linked accounting policy.
    ''' </summary>
    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick
        Dim iRenglon As Integer
        Dim sTipoMovimiento As String
        Dim sNombreCliente As String
        Dim sIdCliente As String
        Dim sDPName() As String
        Dim sAnticipo As String
        Dim sPoliza As String
        On Error GoTo hayerror
        iRenglon = e.RowIndex
        ' A header click reports RowIndex -1, and there is no document to act on then.
        If iRenglon < 0 Then
            Exit Sub
        End If

        ' The document key is read from the row of the current cell and stored in the shared
        ' Cve_DoctoANT, which later steps and the update and cancel messages use.
        Cve_DoctoANT = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString)
        ' The status array is read by position: element 0 equal to "0" means nothing was found, 1
        ' is the movement type, 2 the document kind, 3 the authorization state and 4 the pending
        ' action.
        sDPName = DameEstatusCLI_EdoCta(Cve_DoctoANT)
        If sDPName(0) = "0" Then
            MsgBox("No se ha podido localizar informacion para el Anticipo : " & Cve_DoctoANT, MsgBoxStyle.Exclamation, "Error al verificar datos de cotizacion")
            Exit Sub
        End If
        sTipoMovimiento = sDPName(1)
        sAnticipo = sDPName(2)
        sAutorizado = sDPName(3)
        sAccion = sDPName(4)

        If Grid.CurrentCell.RowIndex <= Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then
            If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLACCION" Then
                If sAnticipo.Trim.ToUpper = "ANTICIPO" Then
                    Select Case sAccion
                        Case "ACTUALIZAR"
                            If sTipoMovimiento.Trim.ToUpper = "CAPTURA" Then
                                ' Only an authorized ("SI") captured advance is updated; in any
                                ' other authorization state the click does nothing and shows no
                                ' message.
                                If sAutorizado.ToString.Trim = "SI" Then
                                    If MsgBox("¿Deseas Actualizar la " & sAnticipo & " " & Cve_DoctoANT & "? ", vbQuestion + vbYesNo, "Actualizar " & sAnticipo) = vbNo Then
                                        Exit Sub
                                    End If
                                    Dim sArchivos(2) As String
                                    Dim sresultado(2) As String
                                    ' Val of the first returned element decides the outcome: 0 is
                                    ' reported as success and the grid is refreshed, while any
                                    ' nonzero number shows the failure message.
                                    sresultado = CLI_SP_GeneraAnticipoAutorizado(Cve_DoctoANT)
                                    If Val(sresultado(0)) = 0 Then
                                        MsgBox("Se Actualizo la " & sAnticipo & " " & Cve_DoctoANT & " Correctamente", MsgBoxStyle.Information, "Actualizacion de " & sAnticipo)
                                        RellenaGrid()
                                    Else
                                        MsgBox("La " & sAnticipo & " no pudo Actualizarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Exclamation, "Actualizacion de " & sAnticipo)
                                    End If
                                End If
                            End If
                        Case "CANCELAR"
                            ' Cancelling needs the authorization state "SI" but does not check the
                            ' movement type, unlike the update branch.
                            If UCase(Trim(sAutorizado)) = "SI" Then
                                If MsgBox("Deseas Cancelar  el Documento : " & Trim(Cve_DoctoANT) & " ?", vbQuestion + vbYesNo, "Confirmar") = vbNo Then
                                    Exit Sub
                                End If

                                Dim sRazon As String

                                ' InputBox returns an empty string when the user presses Cancel,
                                ' so closing the box ends in the empty-reason message below.
                                sRazon = InputBox("Razon de Cancelacion:", "Cancelar Movimiento : " & Cve_DoctoANT.Trim)
                                If sRazon.Trim.Length = 0 Then
                                    MsgBox("La operacion solicitada ha sido cancelada ", MsgBoxStyle.Information, "Cancelacion de Movimiento")
                                    Exit Sub
                                End If

                                ' The trimmed reason may be at most 200 characters; for example,
                                ' 201 characters are rejected and the user must start over.
                                If sRazon.Trim.Length > 200 Then
                                    MsgBox("La Razon de cancelacion  es demasiado extensa, intente nuevamente ", MsgBoxStyle.Information, "Cancelacion de Movimiento")
                                    Exit Sub
                                End If

                                ' When the cancel procedure fails, the handler stops without a
                                ' message of its own and the grid is not refreshed.
                                If Not CLI_SP_CancelaAnticipo(Cve_DoctoANT.Trim, sRazon.Trim) Then
                                    Exit Sub
                                End If

                                MsgBox("El movimiento " & Cve_DoctoANT.Trim & " se cancelo satisfactoriamente ", MsgBoxStyle.Exclamation, "Atencion")
                                RellenaGrid()
                            End If
                    End Select
                End If
            Else
                ' An authorization request can be opened only for a captured advance whose
                ' authorization is still "PEND" and whose pending action is ACTUALIZAR.
                If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLAUTORIZADO" Then
                    If sAnticipo.Trim.ToUpper = "ANTICIPO" Then
                        Select Case sAccion
                            Case "ACTUALIZAR"
                                If UCase(Trim(sTipoMovimiento)) = "CAPTURA" Then
                                    If UCase(Trim(sAutorizado)) = "PEND" Then

                                        sIdCliente = Trim(Grid.Rows(iRenglon).Cells("ColCliente").Value)
                                        sNombreCliente = Trim(Grid.Rows(iRenglon).Cells("ColNombreCliente").Value)

                                        ' A request already pending for the same document, table
                                        ' and type only triggers a warning; the user may still
                                        ' send another one.
                                        If ExisteCliSolicitudAutorizacion(Cve_DoctoANT, "CLI_EdoCta", "ACTUALIZAR") = True Then
                                            If MsgBox("Ya existe una Solicitud de Autorizacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", vbQuestion + vbYesNo, "Solicitud de Autorizacion ") = vbNo Then
                                                Exit Sub
                                            End If
                                        End If

                                        FrmCliSolicitaAutorizacion.txtTipoAutorizacion.Text = "ACTUALIZAR"
                                        FrmCliSolicitaAutorizacion.txtDocumento.Text = Grid.Rows(iRenglon).Cells("ColTipoDocto").Value
                                        FrmCliSolicitaAutorizacion.txtId_Cliente.Text = Grid.Rows(iRenglon).Cells("ColCliente").Value
                                        FrmCliSolicitaAutorizacion.TxtCliente.Text = Grid.Rows(iRenglon).Cells("ColNombreCliente").Value
                                        FrmCliSolicitaAutorizacion.txt_Id_Sucursal.Text = Grid.Rows(iRenglon).Cells("ColSucursal").Value
                                        FrmCliSolicitaAutorizacion.txtTotal.Text = Grid.Rows(iRenglon).Cells("ColTotal").Value
                                        FrmCliSolicitaAutorizacion.txtTabla.Text = "CLI_EdoCta"
                                        FrmCliSolicitaAutorizacion.txtDeptoAutoriza.Text = "CONTROL"
                                        FrmCliSolicitaAutorizacion.txtMovimiento.Text = Cve_DoctoANT
                                        FrmCliSolicitaAutorizacion.txtConcepto.Text = Grid.Rows(iRenglon).Cells("ColConcepto").Value
                                        ' The request time is written day-first with a 24-hour
                                        ' clock, for example 05/03/2024 14:07:09.
                                        FrmCliSolicitaAutorizacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
                                        FrmCliSolicitaAutorizacion.Opacity = 0.9
                                        FrmCliSolicitaAutorizacion.ShowDialog()
                                    End If
                                End If
                        End Select
                    End If

                Else
                    ' The policy number comes from the column that was clicked; a blank value
                    ' means no policy is linked, and nothing is opened.
                    If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Or Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLCPOLIZA" Then
                        If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Then
                            sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value.ToString)
                        Else
                            sPoliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCPoliza").Value.ToString)
                        End If
                        If Trim(sPoliza) = "" Then
                            Exit Sub
                        End If
                        ' The viewer opens in CONSULTA mode for the current company. After the
                        ' dialog it is closed and its reference is cleared, so the next use starts
                        ' from a new instance.
                        frmVerCtbPoliza.CmbEmpresa.Text = Glb_Id_Empresa
                        frmVerCtbPoliza.TxtPoliza.Text = sPoliza
                        frmVerCtbPoliza.TxtAccion.Text = "CONSULTA"
                        frmVerCtbPoliza.ShowDialog()
                        frmVerCtbPoliza.Close()
                        frmVerCtbPoliza = Nothing
                    End If

                End If
            End If
        End If
        Exit Sub
hayerror:
        MsgBox(Err.Description, vbCritical, "Error " & Err.Number.ToString)
    End Sub

    ''' <summary>
    ''' Builds a printed CFDI for the selected advance. One dataset row is created per row returned
    ''' by SP_ReporteCFDI_33_B, and the table is then handed to the CFDI33_B.rpt Crystal report.
    ''' </summary>
    Private Sub CmdReporte_Click(sender As Object, e As EventArgs) Handles CmdReporte.Click
        Dim frm As FrmReporte
        Dim sDocumento As String, sCliente As String
        Dim iRenglon As Integer
        Dim myDataReader As SqlClient.SqlDataReader
        Dim dtRow As dsClientes.RptCFDI_33BRow
        Dim imgCodigoQr As System.Drawing.Image
        Dim sDPName() As String
        Dim sTipoMovimiento As String
        Dim sAnticipo As String

        On Error GoTo hayerror
        ' With an empty grid CurrentRow is Nothing, so this line raises an error and control goes
        ' to hayerror.
        iRenglon = Grid.CurrentRow.Index
        If iRenglon < 0 Then
            Exit Sub
        End If
        sDocumento = Grid.Rows(iRenglon).Cells("ColCve_Documento").Value
        sCliente = Grid.Rows(iRenglon).Cells("ColCliente").Value

        ' Only element 2, the document kind, decides whether the report is printed; element 1 is
        ' read but not tested.
        sDPName = DameEstatusCLI_EdoCta(sDocumento)                            'Verificamos el estatus del cobro del cliente
        sTipoMovimiento = sDPName(1)
        sAnticipo = sDPName(2)
        If sAnticipo.Trim.ToUpper = "ANTICIPO" Then
            myDataReader = SP_ReporteCFDI_33_B(sDocumento)
            ' The shared table is cleared first so that rows from an earlier report are not
            ' printed again.
            dtRptCFDI_ANT.Rows.Clear()
            While myDataReader.Read
                dtRow = dtRptCFDI_ANT.NewRow
                dtRow.Item("versionCFDI") = myDataReader("version_cfdi").ToString
                dtRow.Item("uuid") = myDataReader("uuid").ToString
                dtRow.Item("fechatimbrado") = myDataReader("fechatimbrado").ToString
                dtRow.Item("sellocfd") = myDataReader("sellocfd").ToString
                dtRow.Item("sellosat") = myDataReader("sellosat").ToString
                dtRow.Item("nocertificado") = myDataReader("nocertificado").ToString
                dtRow.Item("nocertificadosat") = myDataReader("nocertificadosat").ToString
                dtRow.Item("cadenasat") = myDataReader("cadenasat").ToString
                dtRow.Item("nombreempresa") = myDataReader("nombreempresa").ToString
                dtRow.Item("detalle1") = myDataReader("detalle1").ToString
                dtRow.Item("telefonoempresa") = myDataReader("telefonoempresa").ToString
                dtRow.Item("detalle2") = myDataReader("detalle2").ToString
                dtRow.Item("rfcempresa") = myDataReader("rfcempresa").ToString
                dtRow.Item("lugarexpedicion") = myDataReader("lugarexpedicion").ToString
                dtRow.Item("regimenfiscal") = myDataReader("regimenfiscal").ToString
                dtRow.Item("usocfdi") = myDataReader("usocfdi").ToString
                dtRow.Item("metodopago") = myDataReader("metodopago").ToString
                dtRow.Item("formapago") = myDataReader("formapago").ToString
                dtRow.Item("noctapago") = myDataReader("noctapago").ToString
                dtRow.Item("moneda") = myDataReader("moneda").ToString
                dtRow.Item("tcambio") = myDataReader("tcambio").ToString
                dtRow.Item("observaciones") = myDataReader("observaciones").ToString
                dtRow.Item("tipodocto") = myDataReader("tipodocto").ToString
                dtRow.Item("seriefiscal") = myDataReader("seriefiscal").ToString
                dtRow.Item("folio") = myDataReader("folio").ToString
                dtRow.Item("fecha") = Format(myDataReader("fecha"), "dd/MM/yyyy HH:mm:ss")
                dtRow.Item("movimiento") = sDocumento
                dtRow.Item("id_cliente") = myDataReader("id_cliente").ToString
                dtRow.Item("nombre") = myDataReader("nombre").ToString
                dtRow.Item("regimen_cliente") = myDataReader("cli_RegimenFiscal").ToString
                dtRow.Item("rfc") = myDataReader("rfc").ToString
                dtRow.Item("direccion") = myDataReader("direccion").ToString
                dtRow.Item("entrecalles") = myDataReader("entrecalles").ToString
                dtRow.Item("colonia") = myDataReader("colonia").ToString
                dtRow.Item("ciudad") = myDataReader("ciudad").ToString
                dtRow.Item("edo") = myDataReader("edo").ToString
                dtRow.Item("pais") = myDataReader("pais").ToString
                dtRow.Item("cp") = myDataReader("cp").ToString
                dtRow.Item("concepto") = myDataReader("concepto").ToString
                dtRow.Item("id_vendedor") = myDataReader("id_vendedor").ToString
                dtRow.Item("nombrevendedor") = myDataReader("nombrevendedor").ToString
                dtRow.Item("emailvendedor") = myDataReader("emailvendedor").ToString
                dtRow.Item("c_claveprodserv") = myDataReader("c_claveprodserv").ToString
                dtRow.Item("c_claveunidad") = myDataReader("c_claveunidad").ToString
                dtRow.Item("articulo") = myDataReader("articulo").ToString
                dtRow.Item("descripcion") = myDataReader("descripcion").ToString
                dtRow.Item("unidadvta") = myDataReader("unidadvta").ToString
                dtRow.Item("cantidad") = myDataReader("cantidad").ToString
                ' Unit price, line amount and both subtotals all take the single importe column,
                ' and impuestos repeats impuestoArt, so these report fields always show the same
                ' figures.
                dtRow.Item("precioventa") = myDataReader("importe").ToString
                dtRow.Item("importeart") = myDataReader("importe").ToString
                dtRow.Item("ivaart") = myDataReader("iva_art").ToString
                dtRow.Item("impuesto") = myDataReader("impuesto").ToString
                dtRow.Item("impuestoart") = myDataReader("impuestoArt").ToString
                dtRow.Item("subtotalart") = myDataReader("importe").ToString
                dtRow.Item("subtotal") = myDataReader("importe").ToString
                dtRow.Item("impuestos") = myDataReader("impuestoArt").ToString
                dtRow.Item("total") = myDataReader("total").ToString
                dtRow.Item("Cfdi_TipoRelacion") = myDataReader("Cfdi_TipoRelacion").ToString
                dtRow.Item("CFDI_Rel") = myDataReader("CFDI_Relacionados").ToString
                Dim sImpConLetra As String = ""
                Dim sImporteRemision As String = ""
                ' NumeroaPesos writes the total out in words for the document's currency code, for
                ' the amount-in-letters line.
                sImporteRemision = NumeroaPesos(myDataReader("total"), myDataReader("c_Moneda").ToString)
                dtRow.Item("ImporteconLetra") = sImporteRemision.Trim
                ' The cbb text is drawn as a QR image, shown in imgQR and then stored as bytes so
                ' the report can print it.
                sImpConLetra = myDataReader("cbb").ToString
                imgCodigoQr = GeneraQR(sImpConLetra)
                imgQR.Image = imgCodigoQr
                dtRow.Item("qr") = imgToByteConverter(imgQR.Image)
                ' The logo is taken from the main MDI window's picture box on every row.
                dtRow.Item("logo") = imgToByteConverter(MdiPrincipal.PicLogo.Image)
                dtRptCFDI_ANT.Rows.Add(dtRow)

            End While
            ' The reader is closed before the report loads, so its connection is not kept open
            ' while the viewer is showing.
            myDataReader.Close()
            frm = New FrmReporte
            NombreReporteCrystal = "CFDI33_B.rpt"
            ' The report path is built from the report root folder, the module folder and the file
            ' name.
            Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))

            Reporte.SetDataSource(dtRptCFDI_ANT)
            frm.Visor.ReportSource = Reporte
            frm.WindowState = FormWindowState.Maximized
            frm.Show()
        Else
            MsgBox("El Anticipo no presenta un estatus Actualizado, imposible generar impresion", MsgBoxStyle.Information, "Impresion de Anticipo")
        End If
        Exit Sub
hayerror:
        ' The reader may still be Nothing if the error happened before the query ran, so it is
        ' checked before being closed.
        If myDataReader IsNot Nothing AndAlso Not myDataReader.IsClosed Then myDataReader.Close()
        MsgBox(Err.Description, vbExclamation, "Error al intentar generar el reporte")
    End Sub


    ''' <summary>
    ''' Fills the consultation customer filter from whatever the picker left in Glb_IdCliente and
    ''' Glb_NombreCliente; errors are ignored.
    ''' </summary>
    Private Sub BtnBuscaClienteConsulta_Click(sender As Object, e As EventArgs) Handles BtnBuscaClienteConsulta.Click
        On Error Resume Next
        frmSelCliente.ShowDialog()
        TxtClienteConsulta.Text = Glb_IdCliente
        TxtNombreClienteConsulta.Text = Glb_NombreCliente
        cmdRefrescar.Focus()
    End Sub

    ''' <summary>
    ''' The salesperson email is allowed only when element 1 of the status is "ACTUALIZAD" and the
    ''' document kind is ANTICIPO; any other status does nothing and shows no message.
    ''' </summary>
    Private Sub cmdEnviarEmailVendedor_Click(sender As Object, e As EventArgs) Handles cmdEnviarEmailVendedor.Click
        Dim sTipoMov As String(), sCliente As String
        Dim sAnticipo As String
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        Cve_DoctoANT = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString)
        sTipoMov = DameEstatusCLI_EdoCta(Cve_DoctoANT)
        sCliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCliente").Value.ToString
        sAnticipo = sTipoMov(2)
        If sTipoMov(1).Trim.ToUpper = "ACTUALIZAD" And sAnticipo.Trim.ToUpper = "ANTICIPO" Then
            EnviarAnticipo(1)
        End If
    End Sub

    Sub EnviarAnticipo(ByVal iopc As Integer)

    End Sub

    ''' <summary>
    ''' Sets iSelectTab to 1 right before each SelectTab, because SSTab_Selecting would otherwise
    ''' cancel the change. If AccionPedidoVenta is outside 0 to 4, the current tab
    ''' stays as it is.
    ''' </summary>
    Sub ResetTABS()
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Or AccionPedidoVenta = 3 Or AccionPedidoVenta = 4 Then
            iSelectTab = 1
            SSTab.SelectTab(TabCaptura)
        Else
            If AccionPedidoVenta = 0 Then
                iSelectTab = 1
                SSTab.SelectTab(TabConsulta)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A blank code skips the lookup. Otherwise the name shown is whatever Glb_NombreCliente holds
    ''' after CLI_SP_TraerDatosxCliente runs, and errors are ignored.
    ''' </summary>
    Private Sub TxtClienteConsulta_LostFocus(sender As Object, e As EventArgs) Handles TxtClienteConsulta.LostFocus
        On Error Resume Next
        If TxtClienteConsulta.Text.Trim.Length > 0 Then
            CLI_SP_TraerDatosxCliente(TxtClienteConsulta.Text)
            TxtNombreClienteConsulta.Text = Glb_NombreCliente
        End If
        Exit Sub
    End Sub

    Private Sub cmdEnviarEmailContactos_Click(sender As Object, e As EventArgs) Handles cmdEnviarEmailContactos.Click
        Dim sCliente As String
        Dim sTipoMov As String(), sAnticipo As String

        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        ' Unlike the salesperson button, this key is not trimmed before the status lookup.
        Cve_DoctoANT = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString
        sTipoMov = DameEstatusCLI_EdoCta(Cve_DoctoANT)
        sCliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCliente").Value.ToString
        sAnticipo = sTipoMov(2)
        ' Contacts are offered only for ANTICIPO documents, and sending happens only if the
        ' picker left at least one address in Glb_ContactosEmail.
        If sAnticipo.Trim.ToUpper = "ANTICIPO" Then
            ' The picker is given the customer code, and chkTipo is checked before it opens.
            FrmSelContactos.txtCodigoCliProv.Text = sCliente.ToString.Trim
            FrmSelContactos.chkTipo.Checked = True
            FrmSelContactos.ShowDialog()
            If Glb_ContactosEmail.Count > 0 Then
                EnviarAnticipo(2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lets through exactly one tab change after code sets iSelectTab to 1, then sets it back to 0.
    ''' Any other change, such as a user clicking a tab header, is cancelled.
    ''' </summary>
    Private Sub SSTab_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles SSTab.Selecting
        If iSelectTab = 1 Then
            e.Cancel = False
            iSelectTab = 0
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Stamps (timbra) the selected document unless it already has one. A non-blank ColUUID means
    ''' it is stamped, and the action stops with a warning.
    ''' </summary>
    Private Sub btnTimbrar_Click(sender As Object, e As EventArgs) Handles btnTimbrar.Click
        Dim iRenglon As Integer, sDocumento As String, sCliente As String
        If Grid.Rows.Count > 0 Then
            iRenglon = Grid.CurrentRow.Index
            If iRenglon >= 0 Then
                sDocumento = Grid.Rows(iRenglon).Cells("ColCve_Documento").Value.ToString.Trim
                sCliente = Grid.Rows(iRenglon).Cells("ColCliente").Value.ToString.Trim
                If Grid.Rows(iRenglon).Cells("ColUUID").Value.ToString.Trim.TrimEnd.Trim.Length > 0 Then
                    MsgBox("El documento seleccionado ya ha sido timbrado anteriormente, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                    Exit Sub
                End If
                ' The document and customer keys are passed trimmed, with False as the third
                ' argument. The grid is reloaded afterwards so that it shows the outcome of the
                ' stamping.
                CfdiTimbrar.GeneraXML_NCR_NCAv40(sDocumento.Trim, sCliente.Trim, False)


                RellenaGrid()
            End If
        End If

    End Sub

End Class
