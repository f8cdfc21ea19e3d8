' Loads client data into this charge-note form while a document is being captured, and drives the
' document grid and its report and text-file buttons. Client lookups fill the shared NetVariables
' fields, which CargaDatosCliente then copies into the controls. Each grid click asks Conexiones
' for the document's status array and then authorizes an update, cancels, opens an authorization
' request or shows an accounting policy, refreshing the grid after a change. The report button
' fills dtRptCFDI_NCR from a data reader, adds a QR image and the logo, and shows an .rpt report.
' The module-level DoctoNCA, sAutorizado and sAccion are overwritten on every grid click.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.ComponentModel
Imports ThoughtWorks.QRCode.Codec

Partial Public Class frmNotaCargo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only in capture modes 1 and 2 with a non-blank code. The order matters:
    ''' CargaDatosCliente reads the NetVariables client fields, so it comes after the lookup by
    ''' branch and client code. It also selects the client's salesperson in CboVendedor, so it comes
    ''' after that combo is refilled for the client.
    ''' </summary>
    Private Sub txtCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCliente.LostFocus
        If TxtCliente.Text.Trim.Length > 0 AndAlso ((AccionPedidoVenta = 1) Or (AccionPedidoVenta = 2)) Then
            Call CLI_SP_TraerDatosxClientexSucursal(Trim(cboSucursal.Text), Trim(TxtCliente.Text))
            Call pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(cboSucursal.Text))
            Call CargaDatosCliente()
        End If
    End Sub
    ''' <summary>
    ''' When Glb_iExisteCliente is 1, copies each NetVariables client field into the form's
    ''' controls; any other value clears the form through Reset. A runtime error jumps to provocado,
    ''' which shows the error number and description joined together. Fields assigned before the
    ''' failing line stay filled.
    ''' </summary>
    Private Sub CargaDatosCliente()
        On Error GoTo provocado
        If NetVariables.Glb_iExisteCliente = 1 Then

            TxtNombreCliente.Text = NetVariables.Glb_NombreCliente
            TxtRfcCliente.Text = NetVariables.Glb_RfcCliente
            txtEstatusCliente.Text = NetVariables.Glb_EstadoCliente
            ' Val gives 0 for a blank or non-numeric term, so "30" becomes 30 and "" becomes 0.
            iPlazo = Val(NetVariables.Glb_PlazoCliente)
            ' A blank CFDI usage code selects value 0 rather than an empty string.
            cboUsoCfdi.SelectedValue = IIf(Trim(NetVariables.Glb_c_UsoCFDI) = "", 0, NetVariables.Glb_c_UsoCFDI)
            iPrecioxCliente = NetVariables.GLB_ListaPrecioCliente
            txtDirCli.Text = NetVariables.Glb_DireccionFCliente
            txtEntreCallesCli.Text = NetVariables.Glb_EntreCallesFCliente
            txtColoniaCli.Text = NetVariables.Glb_ColoniaFCliente
            txtNumDirCli.Text = NetVariables.Glb_NoExteriorFCliente
            txtCiudadCli.Text = NetVariables.Glb_CiudadFCliente
            CmbEstadocli.Text = NetVariables.Glb_EstadoFCliente
            txtCPCli.Text = NetVariables.Glb_CodigoPostalFCliente
            CboPaisCli.SelectedValue = NetVariables.Glb_c_PaisFCliente
            CboFormaPago.SelectedValue = NetVariables.Glb_c_FormaDePagoCliente
            txtCtaBancaria.Text = NetVariables.Glb_NumCtaPagoCliente
            CboVendedor.SelectedValue = NetVariables.Glb_Id_VendedorCliente
            CboVendedor.Text = NetVariables.Glb_Nom_VendedorCliente
            ' Each balance is shown with two decimals in the current culture's currency format.
            TxtSaldoActual.Text = FormatCurrency(NetVariables.GLB_SaldoActual, 2)
            TxtSaldoNormal.Text = FormatCurrency(NetVariables.GLB_SaldoNormal, 2)
            TxtSaldoVencido.Text = FormatCurrency(NetVariables.GLB_SaldoVencido, 2)
            TxtSaldoPorAplicar.Text = FormatCurrency(NetVariables.GLB_SaldoaVafor, 2)


            NetVariables.Glb_iExisteCliente = 1

        Else
            Reset()
        End If

        Exit Sub
provocado:
        MsgBox(Err.Number.ToString + Err.Description)
    End Sub

    ''' <summary>
    ''' Puts the form back into query mode. Setting AccionPedidoVenta to 0 makes the client
    ''' LostFocus and search handlers stop loading data. The grid is refreshed before the controls
    ''' and tabs are reset, and the title is set for consultation.
    ''' </summary>
    Private Sub CmdCancela_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdCancela.Click

        RellenaGrid()
        AccionPedidoVenta = 0
        Call ActivaAcciones()
        Call DesActivaOpciones()
        Call DesActivaControles()
        Call Reset()
        Call ResetTABS()
        CmdSalir.Enabled = True
        Me.Text = My.Application.Info.ProductName & " Consulta de Documentos de Clientes "


    End Sub

    Private Sub DpFecha_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DpFecha.ValueChanged

        If iOpcEx1 = 1 Then

        End If

    End Sub

    ''' <summary>
    ''' With Resume Next, a failure in the dialog does not stop the handler, so the code reads
    ''' whatever Glb_IdCliente holds afterwards.
    ''' </summary>
    Private Sub BtnBuscarCliente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBuscarCliente.Click
        On Error Resume Next

        If (AccionPedidoVenta = 1) Or (AccionPedidoVenta = 2) Then
            frmSelCliente.ShowDialog()
            ' Reads the id that the selection dialog leaves in NetVariables.Glb_IdCliente.
            TxtCliente.Text = NetVariables.Glb_IdCliente
            Call pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), cboSucursal.Text)
            Call CargaDatosCliente()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the single fast-freight service line in dtDetallePedidoVta. It first deletes every
    ''' existing '---' row. If any row still has SobrePedido=1, it adds one new freight row priced
    ''' from those rows. In every successful case it then calls TotalesCotizacion.
    ''' </summary>
    Private Sub cmdQuitarArt_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error GoTo noborra
        Dim drow() As DataRow
        ' Deleting the old freight rows first means repeated calls replace the line instead of
        ' stacking copies.
        drow = dtDetallePedidoVta.Select("CodigoArticulo='---'", "")

        For Each row As DataRow In drow
            row.Delete()
        Next row

        ' verificacion de que existe el frete rapido
        If dtDetallePedidoVta.Compute("count(codigoArticulo)", "SobrePedido=1") > 0 Then

            ' Reached only when the Compute count of SobrePedido=1 rows is above zero.
            Dim iSumaArt As Double = 0
            Dim iSubTotalOrig As Double
            Dim impIva As Double
            Dim Total As Double

            Dim drowsobre() As DataRow
            drowsobre = dtDetallePedidoVta.Select("SobrePedido=1", "")

            For Each rowsobre As DataRow In drowsobre
                ' Each over-order line adds price × quantity × percent / 100. For example, price
                ' 200, quantity 3 and 10% add 60.
                iSumaArt = iSumaArt + (rowsobre("PrecioVta") * rowsobre("Cantidad") * (rowsobre("Porc_Sobre_Pedido") / 100))
            Next rowsobre

            ' VAT is a fixed 16%, so a sum of 60 gives 9.60 VAT and a total of 69.60.
            impIva = iSumaArt * 0.16
            Total = iSumaArt + impIva

            iSubTotalOrig = iSumaArt

            RowTemDetalle = dtDetallePedidoVta.NewRow

            RowTemDetalle("Movimiento") = txtMovimiento.Text.Trim
            RowTemDetalle("Division") = ""
            RowTemDetalle("Depto") = ""
            RowTemDetalle("Familia") = ""
            RowTemDetalle("Inventariable") = 0
            RowTemDetalle("CodigoArticulo") = "---"
            RowTemDetalle("Descripcion") = "SERVICIO FLETE RAPIDO"
            RowTemDetalle("unidadvta") = "N/A"
            RowTemDetalle("cantidad") = 1
            RowTemDetalle("Disponible") = 1
            ' preciovta keeps the unrounded sum, while importe, impiva, subtotal and preciolista
            ' hold FormatNumber strings rounded to two decimals.
            RowTemDetalle("preciovta") = iSubTotalOrig
            RowTemDetalle("iva") = 16.0
            RowTemDetalle("impiva") = FormatNumber(impIva, 2)
            RowTemDetalle("importe") = FormatNumber(iSumaArt, 2)
            RowTemDetalle("porcdscto") = 0.0
            RowTemDetalle("dscto") = FormatNumber(0, 2)
            RowTemDetalle("subtotal") = FormatNumber(Total, 2)
            RowTemDetalle("preciolista") = FormatNumber(iSumaArt, 2)
            ' Marking the freight row SobrePedido False keeps it out of the SobrePedido=1
            ' selection, so it never feeds its own price on the next rebuild.
            RowTemDetalle("SobrePedido") = False
            RowTemDetalle("Porc_Sobre_Pedido") = 0
            RowTemDetalle("id_precio") = iPrecioxCliente
            RowTemDetalle("id_empleado") = 0
            RowTemDetalle("PedidoTaller") = ""

            dtDetallePedidoVta.Rows.Add(RowTemDetalle)

        End If

        Call TotalesCotizacion()

        Exit Sub
noborra:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar agregar articulo")

    End Sub

    ''' <summary>
    ''' Handles clicks on the document list. It looks up the clicked document's status, then chooses
    ''' an action from the column name, the document type (only NCARGO acts on the action and
    ''' authorization columns), the allowed action and the authorization flag. Errors jump to the
    ''' telefono label and show a critical message.
    ''' </summary>
    Private Sub Grid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        Dim ctepol As String

        On Error GoTo telefono
        Dim ifila As Integer = e.RowIndex

        ' A click on the header row gives RowIndex -1, which is ignored.
        If ifila < 0 Then
            Exit Sub
        End If

        ' The document key is taken from the row of the grid's current cell.
        DoctoNCA = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString)

        ' verifica estatus de la cotizacion para poder generar la accion permitida --------------------------
        Dim Estatus = Conexiones.DameEstatusCLI_EdoCta(DoctoNCA)
        Dim AccionNCA As String, TipoDocto As String
        ' Estatus is an array: element 0 equal to "0" means the document was not found, and
        ' elements 1 to 4 hold the document state, document type, authorization flag and allowed
        ' action.
        If Estatus(0) = "0" Then
            Call MsgBox("No se ha podido localizar informacion para la cotizacion : " & DoctoNCA, MsgBoxStyle.Exclamation, "Error al verificar datos de cotizacion")
            Exit Sub
        End If

        AccionNCA = Estatus(1)
        TipoDocto = Estatus(2)
        sAutorizado = Estatus(3)
        sAccion = Estatus(4)
        ' -------------------------------------------------------------------------------------------------------
        If Grid.CurrentCell.RowIndex <= Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then

            ' Dispatches on the clicked column's name, trimmed and upper-cased.
            Select Case Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim
                Case "COLACCION"

                    If TipoDocto.Trim.ToUpper = "NCARGO" Then

                        Select Case sAccion
                            Case "ACTUALIZAR"

                                If AccionNCA.Trim.ToUpper = "CAPTURA" Then
                                    ' An update runs only for a document in CAPTURA that is
                                    ' authorized "SI". Other flags fall through without a message.
                                    If sAutorizado.ToString.Trim = "SI" Then

                                        If MsgBox("¿Deseas Actualizar la " & TipoDocto & " " & DoctoNCA & "? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Actualizar " & TipoDocto) = MsgBoxResult.No Then
                                            Exit Sub
                                        End If

                                        Dim Actualizar = Conexiones.CLI_SP_GeneraNCargoAutorizada(DoctoNCA)
                                        ' A first element that Val reads as 0 means the update
                                        ' succeeded, and the grid is reloaded to show the new
                                        ' state.
                                        If Val(Actualizar(0)) = 0 Then
                                            MsgBox("Se Actualizo la " & TipoDocto & " " & DoctoNCA & " Correctamente", MsgBoxStyle.Information, "Actualizacion de " & TipoDocto)
                                            Call RellenaGrid()
                                        Else
                                            MsgBox("La " & TipoDocto & " no pudo Actualizarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Exclamation, "Actualizacion de " & TipoDocto)
                                        End If

                                    End If
                                End If

                            ' Cancellation needs the "SI" flag, a Yes confirmation and a non-blank
                            ' reason of at most 200 characters after trimming. Each failed check
                            ' exits before anything is cancelled.
                            Case "CANCELAR"
                                '------------------------------------------------------
                                '---CANCELACION DE COTIZACION ---

                                If UCase(Trim(sAutorizado)) <> "SI" Then
                                    Exit Sub
                                End If

                                If MsgBox("Deseas Cancelar  el Documento : " & Trim(DoctoNCA) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then
                                    Exit Sub
                                End If

                                Dim sRazonCancela As String
                                ' InputBox returns an empty string when the user presses Cancel,
                                ' so the blank check below also covers that case.
                                sRazonCancela = InputBox("Razon de Cancelacion:", "Cancelar Movimiento : " & DoctoNCA.Trim, "")

                                If sRazonCancela.Trim.Length = 0 Then
                                    MsgBox("La operacion solicitada ha sido cancelada ", MsgBoxStyle.Information, "Cancelacion de Movimiento")
                                    Exit Sub
                                End If

                                If sRazonCancela.Trim.Length > 200 Then
                                    MsgBox("La Razon de cancelacion  es demasiado extensa, intente nuevamente ", MsgBoxStyle.Information, "Cancelacion de Movimiento")
                                    Exit Sub
                                End If

                                ' On a False result the handler exits without its own message or
                                ' grid refresh.
                                Dim resp As Boolean = CLI_SP_CancelaNotaCreditoCargo(DoctoNCA.Trim, sRazonCancela.Trim)

                                If resp = False Then
                                    Exit Sub
                                End If

                                MsgBox("El movimiento " & DoctoNCA.Trim & " se cancelo satisfactoriamente ", MsgBoxStyle.Exclamation, "Atencion")

                                Call RellenaGrid()

                        End Select
                    End If

                ' For a CAPTURA document still pending ("PEND"), opens the authorization-request
                ' form prefilled from the clicked row. If a pending request already exists for the
                ' same document, table and action, it first asks whether to send another.
                Case "COLAUTORIZADO"

                    If TipoDocto.Trim.ToUpper = "NCARGO" Then

                        Select Case sAccion

                            Case "ACTUALIZAR"

                                If UCase(Trim(AccionNCA)) = "CAPTURA" Then

                                    If UCase(Trim(sAutorizado)) = "PEND" Then

                                        ' verifica si ya existe una solicitud pendiente de enviar antes de enviar otra nueva
                                        If Conexiones.ExisteCliSolicitudAutorizacion(DoctoNCA, "CLI_EdoCta", "ACTUALIZAR") = True Then
                                            If MsgBox("Ya existe una Solicitud de Autorizacion previa pendiente de revisar. ¿Deseeas enviar otra nuevamente? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Solicitud de Autorizacion ") = MsgBoxResult.No Then
                                                Exit Sub
                                            End If
                                        End If
                                        '----------------------------------------
                                        ' Hacer las validaciones neccesarias para habilitar la solicitud de autorizacion         

                                        FrmCliSolicitaAutorizacion.txtTipoAutorizacion.Text = "ACTUALIZAR"
                                        FrmCliSolicitaAutorizacion.txtDocumento.Text = TipoDocto
                                        ' These fields come from the clicked row ifila, while
                                        ' DoctoNCA was read from the current cell's row.
                                        FrmCliSolicitaAutorizacion.txtId_Cliente.Text = Grid.Rows(ifila).Cells("ColCliente").Value
                                        FrmCliSolicitaAutorizacion.TxtCliente.Text = Grid.Rows(ifila).Cells("ColNombreCliente").Value
                                        FrmCliSolicitaAutorizacion.txt_Id_Sucursal.Text = Grid.Rows(ifila).Cells("ColSucursal").Value
                                        FrmCliSolicitaAutorizacion.txtTotal.Text = Grid.Rows(ifila).Cells("ColTotal").Value
                                        FrmCliSolicitaAutorizacion.txtTabla.Text = "CLI_EdoCta"
                                        FrmCliSolicitaAutorizacion.txtDeptoAutoriza.Text = "CONTROL"
                                        FrmCliSolicitaAutorizacion.txtMovimiento.Text = DoctoNCA
                                        FrmCliSolicitaAutorizacion.txtConcepto.Text = Grid.Rows(ifila).Cells("ColConcepto").Value

                                        ' The request time is the local clock formatted as
                                        ' day/month/year with 24-hour time.
                                        FrmCliSolicitaAutorizacion.txtFechaSolicitud.Text = Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
                                        FrmCliSolicitaAutorizacion.Opacity = 0.9
                                        FrmCliSolicitaAutorizacion.ShowDialog()
                                    End If
                                End If
                        End Select
                    End If

                ' Both policy columns share this path: the chosen column's value is the policy
                ' key, and a blank value exits.
                Case "COLPOLIZA", "COLCPOLIZA"

                    If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Then
                        ctepol = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value.ToString)
                    Else
                        ctepol = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCPoliza").Value.ToString)

                    End If

                    If Trim(ctepol) = "" Then
                        Exit Sub
                    End If

                    frmVerCtbPoliza.CmbEmpresa.Text = NetVariables.Glb_Id_Empresa
                    frmVerCtbPoliza.TxtPoliza.Text = ctepol
                    frmVerCtbPoliza.TxtAccion.Text = "CONSULTA"

                    ' abre la poliza
                    frmVerCtbPoliza.ShowDialog()
                    ' After the modal dialog returns, the form is closed and the default instance
                    ' set to Nothing, so the next access creates a fresh one.
                    frmVerCtbPoliza.Close()
                    frmVerCtbPoliza = Nothing
            End Select
        End If
        Exit Sub
telefono:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error " & Err.Number.ToString)
    End Sub
    ''' <summary>
    ''' Builds the CFDI report for the selected NCARGO document. It checks the type through
    ''' DameEstatusCLI_EdoCta, reads SP_ReporteCFDI_33_B into dtRptCFDI_NCR one row per record, then
    ''' loads the report file, binds the table and shows it in a maximized FrmReporte. Any error
    ''' goes to the Telefono label.
    ''' </summary>
    Private Sub CmdReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdReporte.Click

        On Error GoTo Telefono
        ' If there is no current row, this raises an error that the Telefono handler reports.
        Dim ifila As Integer = Grid.CurrentRow.Index
        Dim TipoDocto As String
        Dim ctecliente As String
        If ifila >= 0 Then

            DoctoNCA = Grid.Rows(ifila).Cells("ColCve_Documento").Value
            ctecliente = Grid.Rows(ifila).Cells("ColCliente").Value

            ' verifica estatus de la cotizacion para poder generar la accion permitida 
            Dim Estatus = Conexiones.DameEstatusCLI_EdoCta(DoctoNCA)
            Dim iEstatusCotizacion As String
            TipoDocto = Estatus(2)
            iEstatusCotizacion = Estatus(1)

            ' ------------------------------------------------------------------------------

            If TipoDocto.Trim.ToUpper = "NCARGO" Then

                Dim row As DataRow
                Dim reader As SqlDataReader
                reader = Conexiones.SP_ReporteCFDI_33_B(DoctoNCA)
                ' Clearing the table keeps rows from a previous report out of this one.
                dtRptCFDI_NCR.Rows.Clear()




                ' Each reader record becomes one report row. The issuer, stamp and client fields
                ' repeat on every row, alongside that record's article data.
                While reader.Read()
                    row = dtRptCFDI_NCR.NewRow()
                    ' Emisor ****************************************


                    row("versionCFDI") = reader("version_cfdi").ToString()
                    row("uuid") = reader("uuid").ToString()
                    row("fechatimbrado") = reader("fechatimbrado").ToString()
                    row("sellocfd") = reader("sellocfd").ToString()
                    row("sellosat") = reader("sellosat").ToString()
                    row("nocertificado") = reader("nocertificado").ToString()
                    row("nocertificadosat") = reader("nocertificadosat").ToString()
                    row("cadenasat") = reader("cadenasat").ToString()
                    row("nombreempresa") = reader("nombreempresa").ToString()
                    row("detalle1") = reader("detalle1").ToString()
                    row("telefonoempresa") = reader("telefonoempresa").ToString()
                    row("detalle2") = reader("detalle2").ToString()

                    row("rfcempresa") = reader("rfcempresa").ToString()
                    row("lugarexpedicion") = reader("lugarexpedicion").ToString()
                    row("regimenfiscal") = reader("regimenfiscal").ToString()

                    '****************************************************

                    '-- detalle de la poliza **************************************************
                    row("usocfdi") = reader("usocfdi").ToString()
                    row("metodopago") = reader("metodopago").ToString()
                    row("formapago") = reader("formapago").ToString()
                    row("noctapago") = reader("noctapago").ToString()
                    row("moneda") = reader("moneda").ToString()
                    row("tcambio") = reader("tcambio").ToString()
                    row("observaciones") = reader("observaciones").ToString()

                    row("tipodocto") = reader("tipodocto").ToString()
                    row("seriefiscal") = reader("seriefiscal").ToString()
                    row("folio") = reader("folio").ToString()
                    ' The date is formatted as text rather than copied as a date value.
                    row("fecha") = Format(reader("fecha"), "dd/MM/yyyy HH:mm:ss")
                    row("movimiento") = DoctoNCA

                    row("id_cliente") = reader("id_cliente").ToString()
                    row("nombre") = reader("nombre").ToString()
                    row("regimen_cliente") = reader("cli_RegimenFiscal").ToString()
                    row("rfc") = reader("rfc").ToString()
                    row("direccion") = reader("direccion").ToString()
                    row("entrecalles") = reader("entrecalles").ToString()
                    row("colonia") = reader("colonia").ToString()
                    row("ciudad") = reader("ciudad").ToString()
                    row("edo") = reader("edo").ToString()
                    row("pais") = reader("pais").ToString()
                    row("cp") = reader("cp").ToString()
                    row("concepto") = reader("concepto").ToString()
                    row("id_vendedor") = reader("id_vendedor").ToString()
                    row("nombrevendedor") = reader("nombrevendedor").ToString
                    row("emailvendedor") = reader("emailvendedor").ToString
                    row("c_claveprodserv") = reader("c_claveprodserv").ToString
                    row("c_claveunidad") = reader("c_claveunidad").ToString
                    '**********************************************************************************
                    row("articulo") = reader("articulo").ToString()
                    row("descripcion") = reader("descripcion").ToString()
                    row("unidadvta") = reader("unidadvta").ToString()
                    row("cantidad") = reader("cantidad").ToString()
                    ' precioventa, importeart, subtotalart and subtotal all take the record's
                    ' importe column.
                    row("precioventa") = reader("importe").ToString()
                    '-------------------------------------------------------------------
                    row("importeart") = reader("importe").ToString()
                    row("ivaart") = reader("iva_art").ToString()
                    row("impuesto") = reader("impuesto").ToString()
                    row("impuestoart") = reader("impuestoArt").ToString()
                    row("subtotalart") = reader("importe").ToString()

                    row("subtotal") = reader("importe").ToString()
                    row("impuestos") = reader("impuestoArt").ToString
                    row("total") = reader("total").ToString

                    row("Cfdi_TipoRelacion") = reader("Cfdi_TipoRelacion").ToString
                    row("CFDI_Rel") = reader("CFDI_Relacionados").ToString

                    Dim smoneda As String = ""
                    Dim sCantidad As String = ""
                    ' se saca el importe en letra  **********************************
                    sCantidad = Conexiones.NumeroaPesos(reader("total"), reader("c_Moneda").ToString())
                    row("ImporteconLetra") = sCantidad.Trim
                    '******************* Generacion de codigo QR ***********************
                    Dim qrtext As String = ""

                    qrtext = reader("cbb").ToString()
                    ' The previous image is kept, the new QR is assigned, and only then is the old
                    ' one disposed. This way the picture box never holds a disposed image, and the
                    ' row's QR bytes come from the image now shown.
                    Dim imgAnterior As System.Drawing.Image = imgQR.Image
                    imgQR.Image = GeneraQR(qrtext)
                    If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
                    row("qr") = Conexiones.imgToByteConverter(imgQR.Image)

                    ' The logo bytes are taken from the main MDI form's picture box for every row.
                    row("logo") = Conexiones.imgToByteConverter(MdiPrincipal.PicLogo.Image)

                    dtRptCFDI_NCR.Rows.Add(row)


                End While
                reader.Close()

                Dim FrmRpt As New FrmReporte


                NetVariables.NombreReporteCrystal = "CFDI33_B.rpt"
                ' The report path joins the reports root, the module folder and the file name in
                ' that order.
                Reporte.Load(IO.Path.Combine(NetVariables.GlbRutaAccesoReportes, NetVariables.Glb_Modulo, NetVariables.NombreReporteCrystal))
                Reporte.SetDataSource(dtRptCFDI_NCR)

                FrmRpt.Visor.ReportSource = Reporte
                FrmRpt.WindowState = FormWindowState.Maximized
                ' Show is non-modal, so the handler returns while the report window stays open.
                FrmRpt.Show()

            Else
                ' Any type other than NCARGO is refused with this message, and no reader is
                ' opened.
                Call MsgBox("La cotizacion no presenta un estatus Actualizado, imposible generar impresion", _
                           MsgBoxStyle.Information, "Impresion de Cotizacion")
            End If

        End If
        Exit Sub
Telefono:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar generar el reporte")
    End Sub
    ''' <summary>
    ''' Rebuilds the text file for the stamping provider for the selected document. It asks
    ''' SP_GeneraCadenaTXTPAC for the content, then passes it to SP_GeneraTXTPAC. Each failure is
    ''' reported by a message box.
    ''' </summary>
    Private Sub cmdRegenerarTXT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRegenerarTXT.Click
        Dim cadena_TXT As String
        Dim DoctoVTA As String
        Dim resp As Boolean
        ' Guards against an empty grid or no selected row before reading CurrentRow.Index.
        If Grid.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Dim ifila As Integer = Grid.CurrentRow.Index
        If ifila >= 0 Then
            DoctoVTA = Grid.Rows(ifila).Cells("ColCve_Documento").Value
            ' Rows whose type is COTIZACION are skipped, and no file is generated for them.
            If Grid.Rows(ifila).Cells("ColTipoDocto").Value.ToString.Trim.ToUpper <> "COTIZACION" Then

                cadena_TXT = Conexiones.SP_GeneraCadenaTXTPAC(DoctoVTA)


                ' An empty or whitespace-only string stops the process before any file is written.
                If cadena_TXT.Trim.Length <= 0 Then
                    MsgBox("La cadena  del archivo txt no regreso ningun valor, imposible generar archivo para timbrar documento ,verifique SP", _
                           MsgBoxStyle.Information, "Cadena vacia SP_Genera_TXT_Factura")
                    Exit Sub
                End If
                resp = Conexiones.SP_GeneraTXTPAC(cadena_TXT, DoctoVTA)

                If resp = False Then
                    MsgBox("Error al intentar generar el archivo para PAC txt", _
                           MsgBoxStyle.Information, "Error SP_GeneraTXTPAC")
                End If
            End If
        End If
    End Sub
    Private Sub GridArti_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)

    End Sub

    Public Sub TotalesCotizacion()

    End Sub

    ''' <summary>
    ''' Picks a client for the query filter. The selected id and name are read from NetVariables,
    ''' and focus moves to the refresh button so the next action reloads the list. Resume Next keeps
    ''' a dialog failure from raising an error.
    ''' </summary>
    Private Sub BtnBuscaClienteConsulta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBuscaClienteConsulta.Click
        On Error Resume Next
        frmSelCliente.ShowDialog()
        TxtClienteConsulta.Text = NetVariables.Glb_IdCliente
        TxtNombreClienteConsulta.Text = NetVariables.Glb_NombreCliente
        cmdRefrescar.Focus()

    End Sub

End Class
