' Handles returned-cheque credit notes on this form: emailing the document's report as a PDF,
' guarding tab changes, stamping and cancelling the CFDI through CfdiTimbrar, downloading its XML,
' updating the client's fiscal address, loading the related invoice and recalculating amounts.
' Several members share state. DoctoNCA is set from the grid by cmdEnviarEmailContactos_Click and
' read by EnviarCotizacion. iSelectTab is raised by ResetTABS and consumed by SSTab_Selecting.
' iOpcEx1 is set by CargaFactura and gates CalcularTotalArticulo. The selection order is
' btnSelFactura_Click, then the relate dialog, then CargaFactura.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Newtonsoft.Json
Imports System.Data.SqlClient
Imports System.Net
Imports System.Net.Mail
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml

Partial Public Class frmNC_ChequeDevuelto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the report data for DoctoNCA, checks the sender and recipients, shows the report,
    ''' then mails it as a PDF; iopc 1 copies the salesperson and iopc 2 copies the contacts chosen
    ''' in FrmSelContactos.
    ''' </summary>
    Public Sub EnviarCotizacion(ByVal iopc As Integer)
        ' Any runtime error from this point on, including a failed SMTP send, jumps to L1 and is
        ' only reported with Err.Description.
        On Error GoTo L1

        Dim sCuenta As String = "", sMailEmisor As String = ""
        Dim mailMsg As MailMessage, smtp As SmtpClient
        Dim rs As SqlDataReader, drReporte As DataRow
        Dim sMailVendedor As String = ""
        Dim sCopiaMails As String = ""
        Dim i As Integer = 0


        rs = SP_ReporteVentas(DoctoNCA)

        ' Cleared first so rows from a previously mailed document do not stay in the report's data
        ' source.
        dtReporte.Rows.Clear()


        ' Each reader row becomes one report row; header, client and total columns repeat on every
        ' row and only the article columns differ, all stored as text so DBNull becomes an empty
        ' string.
        Do While rs.Read = True
            drReporte = dtReporte.NewRow


            drReporte.Item("NombreEmpresa") = rs.Item("NombreEmpresa").ToString
            drReporte.Item("Detalle1") = rs.Item("Detalle1").ToString
            drReporte.Item("Detalle2") = rs.Item("Detalle2").ToString
            drReporte.Item("RFCEmpresa") = rs.Item("RFCEmpresa").ToString
            drReporte.Item("TelefonoEmpresa") = rs.Item("TelefonoEmpresa").ToString

            'DOCTO
            drReporte.Item("tipodocto") = rs.Item("tipodocto").ToString
            drReporte.Item("folio") = rs.Item("folio").ToString
            drReporte.Item("fecha") = rs.Item("fecha").ToString
            drReporte.Item("movimiento") = rs.Item("movimiento").ToString

            'CLIENTE

            drReporte.Item("id_cliente") = rs.Item("id_cliente").ToString
            drReporte.Item("direccion") = rs.Item("direccion").ToString
            drReporte.Item("entrecalles") = rs.Item("entrecalles").ToString
            drReporte.Item("colonia") = rs.Item("colonia").ToString
            drReporte.Item("ciudad") = rs.Item("ciudad").ToString
            drReporte.Item("edo") = rs.Item("edo").ToString
            drReporte.Item("pais") = rs.Item("pais").ToString
            drReporte.Item("cp") = rs.Item("cp").ToString
            drReporte.Item("rfc") = rs.Item("rfc").ToString

            'ENCABEZADO

            drReporte.Item("moneda") = rs.Item("moneda").ToString
            drReporte.Item("tcambio") = rs.Item("tcambio").ToString
            drReporte.Item("tipocredito") = rs.Item("tipocredito").ToString
            drReporte.Item("PLAZO") = rs.Item("PLAZO").ToString
            drReporte.Item("fechavence") = rs.Item("fechavence").ToString
            drReporte.Item("concepto") = rs.Item("concepto").ToString

            'VENDEDOR

            drReporte.Item("ID_VENDEDOR") = rs.Item("ID_VENDEDOR").ToString
            drReporte.Item("NombreVendedor") = rs.Item("NombreVendedor").ToString
            ' Overwritten on every row, so after the loop it holds the last row's value, and stays
            ' empty when the procedure returns no rows, which later stops option 1 at the
            ' salesperson check.
            sMailVendedor = rs.Item("emailvendedor").ToString.Trim


            'DETALLES

            drReporte.Item("articulo") = rs.Item("articulo").ToString
            drReporte.Item("Descripcion") = rs.Item("Descripcion").ToString
            drReporte.Item("unidadvta") = rs.Item("unidadvta").ToString
            drReporte.Item("cantidad") = rs.Item("cantidad").ToString
            drReporte.Item("precioventa") = rs.Item("precioventa").ToString
            drReporte.Item("importeart") = rs.Item("importeart").ToString
            drReporte.Item("ivaart") = rs.Item("ivaart").ToString
            drReporte.Item("impuestoart") = rs.Item("impuestoart").ToString
            drReporte.Item("descuentoart") = rs.Item("descuentoart").ToString
            drReporte.Item("subtotalart") = rs.Item("subtotalart").ToString


            'TOTALES

            drReporte.Item("subtotal") = rs.Item("subtotal").ToString
            drReporte.Item("impuesto") = rs.Item("impuesto").ToString
            drReporte.Item("total") = rs.Item("total").ToString


            dtReporte.Rows.Add(drReporte)
        Loop
        rs.Close()



        'SACAMOS LOS DATOS PARA ENVIAR EL CORREO

        sCuenta = NetVariables.Glb_MailUsuario

        ' This check runs after the report data is loaded; when it fails nothing is shown or sent.
        If sCuenta.ToString.Trim.Length <= 0 Then
            MsgBox("El usuario actual no tiene una cuenta de correo asignada, no es posible enviar la cotizacion por correo", CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), "Imposible Continuar")
            Exit Sub
        End If

        sMailEmisor = NetVariables.Glb_MailUsuario

        ' MailMessage takes (from, to), and both are the current user's address, so the user
        ' always receives the message; every other recipient is added as CC.
        mailMsg = New MailMessage(sCuenta, sMailEmisor)

        ' Sender is set to the same account whose credentials authenticate the SMTP client below.
        mailMsg.Sender = New System.Net.Mail.MailAddress(NetVariables.sMailDWH.Trim)

        mailMsg.Subject = "Refacturacion" & DoctoNCA

        mailMsg.Body() = "Envio de Refacturacion Solicitada, cualquier duda o aclaracion estamos a sus ordenes ,Saludos "
        ' Any iopc other than 1 or 2 adds no CC and asks for no confirmation before sending.
        If iopc = 1 Then
            If sMailVendedor.ToString.Trim.Length <= 0 Then
                MsgBox("El Vendedor actual no tiene una cuenta de correo asignada, no es posible enviar la cotizacion por correo", CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), "Imposible Continuar")
                Exit Sub
            Else
                ' sCopiaMails only builds the text shown in the confirmation box; each address is
                ' added to CC separately.
                sCopiaMails = sCopiaMails & sMailVendedor.Trim & ";"
                mailMsg.CC.Add(sMailVendedor.Trim)
            End If

            If MsgBox("Se enviara el correo a los suiguientes destinatarios: " & sCopiaMails, CType(MsgBoxStyle.YesNo + MsgBoxStyle.Information, MsgBoxStyle), "Deseas Continuar?") = MsgBoxResult.No Then
                Exit Sub
            End If

        ElseIf iopc = 2 Then
            If NetVariables.iContactosSeleccionados > 0 Then

                ' Walks indexes 0 through count minus 1; with three selected contacts, entries 0,
                ' 1 and 2 are copied.
                Do While i <= NetVariables.iContactosSeleccionados - 1
                    sCopiaMails = sCopiaMails & NetVariables.Glb_ContactosEmail(i).Trim & ";"
                    mailMsg.CC.Add(NetVariables.Glb_ContactosEmail(i).Trim)
                    i = i + 1
                Loop

                If NetVariables.iContactosSeleccionados > 0 Then
                    If MsgBox("Se enviara el correo a los suiguientes destinatarios: " & sCopiaMails, CType(MsgBoxStyle.YesNo + MsgBoxStyle.Information, MsgBoxStyle), "Deseas Continuar?") = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
            ElseIf iContactosSeleccionados = 0 Then
                ' Answering No stops before the report is loaded or shown.
                If MsgBox("No seleccionaste ningun contacto,deseas enviar la cotizacion unicamente al vendedor?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question, MsgBoxStyle), "Envio de Correo Electronico") = MsgBoxResult.No Then
                    Exit Sub

                End If
            End If
        End If

        Dim frm As New FrmReporte
        ' The report file is built from the prefix, e.g. prefix "A" loads rptCotizacion_A.rpt from
        ' the reports folder and module subfolder.
        NetVariables.NombreReporteCrystal = "rptCotizacion_" & Glb_Prefijo_Reporte & ".rpt"
        Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NetVariables.NombreReporteCrystal))
        Reporte.SetDataSource(dtReporte)


        ' The report is shown on screen before the mail is sent, so the viewer stays open even if
        ' sending fails.
        frm.Visor.ReportSource = Reporte
        frm.WindowState = FormWindowState.Maximized
        frm.Show()


        ' Export runs after SetDataSource so the PDF contains the same rows as the viewer,
        ' attached as Refacturacion plus the trimmed document key plus .pdf.
        mailMsg.Attachments.Add(New Attachment(Reporte.ExportToStream(ExportFormatType.PortableDocFormat), "Refacturacion" & DoctoNCA.Trim & ".pdf"))



        ' Host comes from NetVariables.sDominioMail; port 26 with SSL and the sMailDWH account's
        ' credentials are fixed here.
        smtp = New SmtpClient(NetVariables.sDominioMail)

        smtp.Port = 26

        ' The body text carries no markup, so it renders as plain text inside an HTML message.
        mailMsg.IsBodyHtml = True


        smtp.EnableSsl = True
        smtp.Credentials = New System.Net.NetworkCredential(NetVariables.sMailDWH.Trim, NetVariables.sPassDWHMail.Trim)
        smtp.Send(mailMsg)

        Exit Sub
L1:
        MsgBox(Err.Description, CType(MsgBoxStyle.OkOnly, MsgBoxStyle), "Error al intentar enviar cotizacion por correo")
    End Sub
    ''' <summary>
    ''' AccionPedidoVenta 1 to 4 opens the capture tab and 0 opens the consult tab; any other value
    ''' leaves the tab unchanged. iSelectTab is raised before SelectTab so SSTab_Selecting lets this
    ''' one change through.
    ''' </summary>
    Public Sub ResetTABS()

        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Or AccionPedidoVenta = 3 Or AccionPedidoVenta = 4 Then

            iSelectTab = 1
            SSTab.SelectTab(TabCaptura)

        ElseIf AccionPedidoVenta = 0 Then

            iSelectTab = 1
            SSTab.SelectTab(TabConsulta)

        End If

    End Sub
    Private Sub TxtClienteConsulta_LostFocus(sender As Object, e As EventArgs) Handles TxtClienteConsulta.LostFocus
        ' With Resume Next a failed lookup still copies whatever Glb_NombreCliente held into the
        ' name box.
        On Error Resume Next

        If TxtClienteConsulta.Text.Trim.Length <= 0 Then Exit Sub

        CLI_SP_TraerDatosxCliente(TxtClienteConsulta.Text)
        TxtNombreClienteConsulta.Text = Glb_NombreCliente

    End Sub
    ''' <summary>
    ''' Takes the document and client from the row of the current cell and mails only documents
    ''' whose status, at index 2 of the array from DameEstatusCLI_EdoCta, is COTIZACION.
    ''' </summary>
    Private Sub cmdEnviarEmailContactos_Click(sender As Object, e As EventArgs) Handles cmdEnviarEmailContactos.Click
        Dim sCliente As String
        Dim estatuscli() As String

        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        ' DoctoNCA must be set here because EnviarCotizacion reads it to load the report.
        DoctoNCA = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString()
        estatuscli = DameEstatusCLI_EdoCta(DoctoNCA)

        sCliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCliente").Value.ToString


        If estatuscli(2).Trim.ToUpper = "COTIZACION" Then
            FrmSelContactos.txtCodigoCliProv.Text = sCliente.ToString.Trim
            FrmSelContactos.chkTipo.Checked = True
            FrmSelContactos.ShowDialog()
            ' Mail is sent only when the contacts dialog leaves at least one address in
            ' Glb_ContactosEmail.
            If NetVariables.Glb_ContactosEmail.Count > 0 Then EnviarCotizacion(2)
        End If
    End Sub
    ''' <summary>
    ''' Every tab change is refused unless iSelectTab is 1; that flag allows one change and is reset
    ''' to 0 at once, so user clicks on tabs never switch them.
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
    ''' Stamps the selected credit note by folio and client, refusing rows that already carry a
    ''' UUID, then refreshes the grid so the new stamp state appears.
    ''' </summary>
    Private Sub btnTimbrar_Click(sender As Object, e As EventArgs) Handles btnTimbrar.Click
        Dim sFolio As String
        Dim sCliente As String
        Dim indiceFila As Integer


        If Grid.CurrentRow Is Nothing Then Exit Sub
        indiceFila = Grid.CurrentRow.Index

        If indiceFila < 0 Then Exit Sub


        sFolio = Grid.Rows(indiceFila).Cells("ColCve_Documento").Value.ToString.Trim
        sCliente = Grid.Rows(indiceFila).Cells("ColCliente").Value.ToString.Trim

        ' A non-blank UUID cell means the row was already stamped, so stamping is refused.
        If Grid.Rows(indiceFila).Cells("ColUUID").Value.ToString.Trim.TrimEnd.Trim.Length > 0 Then
            MsgBox("El documento seleccionado ya ha sido timbrado anteriormente, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
            Exit Sub
        End If

        CfdiTimbrar.GeneraXML_NCR_NCAv40(sFolio.Trim, sCliente.Trim, False)

        RellenaGrid()

    End Sub

    ''' <summary>
    ''' Cancels the fiscal stamp of the selected row; it requires a UUID and no cancellation
    ''' acknowledgment.
    ''' </summary>
    Private Sub btnCancelaTimbre_Click(sender As Object, e As EventArgs) Handles btnCancelaTimbre.Click
        Dim sFolio As String
        Dim sCliente As String
        Dim indiceFila As Integer
        Dim sUUID As String = "", sAcuse_Cancel As String = ""

        If Grid.CurrentRow Is Nothing Then Exit Sub
        indiceFila = Grid.CurrentRow.Index

        If indiceFila < 0 Then Exit Sub

        sFolio = Grid.Rows(indiceFila).Cells("ColCve_Documento").Value.ToString.Trim
        sCliente = Grid.Rows(indiceFila).Cells("ColCliente").Value.ToString.Trim

        sUUID = Grid.Rows(indiceFila).Cells("ColUUID").Value.ToString.Trim
        sAcuse_Cancel = Grid.Rows(indiceFila).Cells("ColAcuseCANC").Value.ToString.Trim
        ' These globals are filled from the row before the call, and CDbl raises an error if the
        ' total cell is not numeric, since this handler has no error trap.
        Glb_Rfc_R_Cfdi = Grid.Rows(indiceFila).Cells("ColRFC").Value.ToString.Trim
        Glb_Total_Cfdi = CDbl(Grid.Rows(indiceFila).Cells("ColTotal").Value.ToString.Trim)
        'Se define el tipo de comprobante como 'I' para la cancelacion
        Glb_Tipo_Cfdi = "I"

        If sUUID.TrimEnd.Trim.Length > 0 Then
            If sAcuse_Cancel.TrimEnd.Trim.Length > 0 Then
                MsgBox("El documento seleccionado ya tiene una cancelacion fiscal, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                Exit Sub
            Else
                ' The key passed joins folio and client with no separator, e.g. folio NC100 and
                ' client 000123 give NC100000123.
                CfdiTimbrar.CancelacionFiscalV4(False, sFolio.Trim & sCliente.Trim, sUUID)
            End If
        Else
            MsgBox("El documento seleccionado no tiene timbre fiscal, favor de revizar su informacion", MsgBoxStyle.Exclamation, "Operacion Cancelada")
        End If

    End Sub
    ''' <summary>
    ''' The two checkboxes exclude each other, and checking either disables the date range.
    ''' </summary>
    Private Sub chkFactPendTimbrar_CheckedChanged(sender As Object, e As EventArgs) Handles chkFactPendTimbrar.CheckedChanged

        If chkFactPendTimbrar.Checked = True Then

            'desmarcamos la casilla de facturar sin acuse
            chk_Fact_SinAcuse.Checked = False

            ' Unchecking the other box runs its handler, which re-enables the dates; disabling
            ' them after that call leaves the dates disabled.
            DpFechaIni.Enabled = False
            DpFechaFin.Enabled = False

        Else


            DpFechaIni.Enabled = True
            DpFechaFin.Enabled = True

        End If

    End Sub
    ''' <summary>
    ''' Mirror of chkFactPendTimbrar_CheckedChanged with the roles swapped; the same order keeps the
    ''' dates disabled when one box unchecks the other.
    ''' </summary>
    Private Sub chk_Fact_SinAcuse_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Fact_SinAcuse.CheckedChanged

        If chk_Fact_SinAcuse.Checked = True Then

            'desmarcamos la casilla de facturar impagas
            chkFactPendTimbrar.Checked = False

            DpFechaIni.Enabled = False
            DpFechaFin.Enabled = False

        Else


            DpFechaIni.Enabled = True
            DpFechaFin.Enabled = True

        End If

    End Sub
    ''' <summary>
    ''' Downloads the stamped XML for the selected folio and lets the user save it as folio.xml.
    ''' </summary>
    Private Sub BtnXML_Click(sender As Object, e As EventArgs) Handles BtnXML.Click

        Dim sFolio As String, sCliente As String, indiceFila As Integer
        If Grid.CurrentRow Is Nothing Then Exit Sub
        indiceFila = Grid.CurrentRow.Index


        If indiceFila < 0 Then Exit Sub

        sFolio = Grid.Rows(indiceFila).Cells("ColCve_Documento").Value
        sCliente = Grid.Rows(indiceFila).Cells("ColCliente").Value
        sFolio = Grid.Rows(indiceFila).Cells("ColCve_Documento").Value

        Dim xmlstr As String
        Dim savexml As SaveFileDialog


        'proceso de descarga del XML

        xmlstr = CfdiTimbrar.DescargarXML(sFolio.Trim)


        ' An empty result from DescargarXML ends the handler with no message and no file.
        If Len(xmlstr) > 0 Then

            savexml = Me.SaveFileDialog1

            With savexml

                ' Reset clears leftover settings from earlier use of the shared SaveFileDialog1.
                .Reset()

                .Filter = "Ficheros de texto (*.xml)|*.xml"

                .FileName = sFolio.Trim & ".xml"


                If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                    If My.Computer.FileSystem.FileExists(.FileName) Then
                        ' WriteAllText is called with append True, so the existing file is deleted
                        ' first to leave only this XML in it.
                        My.Computer.FileSystem.DeleteFile(.FileName)

                        My.Computer.FileSystem.WriteAllText(.FileName, xmlstr, True)
                    Else
                        My.Computer.FileSystem.WriteAllText(.FileName, xmlstr, True)
                    End If

                End If

            End With


        End If

    End Sub
    Private Sub BtnDomicilioF_Click(sender As Object, e As EventArgs) Handles BtnDomicilioF.Click

        gBoxDomicilio.Visible = True

    End Sub
    Private Sub btnCancelarDomicilio_Click(sender As Object, e As EventArgs) Handles btnCancelarDomicilio.Click
        gBoxDomicilio.Visible = False
    End Sub
    ''' <summary>
    ''' Writes the address panel's fields into clientes for the client in TxtCliente, inside the
    ''' form's Transa transaction; the postal code is uppercased but not trimmed.
    ''' </summary>
    Private Sub btnActualizarDomicilioCliente_Click(sender As Object, e As EventArgs) Handles btnActualizarDomicilioCliente.Click
        On Error GoTo L0
        Dim ssql As String = ""
        Dim cmd As SqlCommand
        ssql = ""
        ssql = ssql & " Update clientes "
        ssql = ssql & " set direccion = @direccion,colonia= @colonia,entrecalles= @entrecalles,"
        ssql = ssql & "ciudad = @ciudad,edo= @edo,pais= @pais,"
        ssql = ssql & "cpostal = @cpostal"
        ssql = ssql & " where id_cliente = @id_cliente"

        cmd = New SqlCommand(ssql, Conexiones.Glb_cnnServer, Transa)
        cmd.Parameters.AddWithValue("@direccion", txtDirCli.Text.Trim)
        cmd.Parameters.AddWithValue("@colonia", txtColoniaCli.Text.Trim)
        cmd.Parameters.AddWithValue("@entrecalles", txtEntreCallesCli.Text.Trim)
        cmd.Parameters.AddWithValue("@ciudad", txtCiudadCli.Text.Trim)
        cmd.Parameters.AddWithValue("@edo", CmbEstadocli.Text.Trim)
        cmd.Parameters.AddWithValue("@pais", CboPaisCli.Text.Trim)
        cmd.Parameters.AddWithValue("@cpostal", txtCPCli.Text.ToUpper)
        cmd.Parameters.AddWithValue("@id_cliente", TxtCliente.Text.Trim)
        cmd.ExecuteNonQuery()
        Exit Sub
' Any failure shows a fixed message; Err.Description is not shown.
L0:
        MsgBox("Error al intentar actualizar domicilio fiscal en Clientes  ", MsgBoxStyle.Critical, "Error en Actualizacion ")

    End Sub
    Private Sub btnCtaBancaria_Click(sender As Object, e As EventArgs)

        ' Only in iAccion 1 or 2 does this open the bank account picker; the chosen account comes
        ' back through NetVariables.Glb_CliCtaBancaria.
        If NetVariables.iAccion = 1 Or NetVariables.iAccion = 2 Then
            FrmSelCliCtasBancarias.txtId_Cliente.Text = TxtCliente.Text.Trim

            FrmSelCliCtasBancarias.ShowDialog()
            txtCtaBancaria.Text = NetVariables.Glb_CliCtaBancaria
        End If

    End Sub

    ''' <summary>
    ''' Loads the document in txtMovimientoFactura from CLI_EdoCta joined to Clientes and fills the
    ''' note's fields from it. iOpcEx1 is reset to 0 and set to 1 only when a row is found, which
    ''' enables CalcularTotalArticulo.
    ''' </summary>
    Public Sub CargaFactura()
        On Error GoTo L0

        Dim ssql As String = ""
        Dim cmd As SqlCommand, rs As SqlDataReader

        iOpcEx1 = 0

        ssql = ""
        ' Coalesce supplies defaults: series empty, payment form 99, currency MXN, and plazo,
        ' credit limit and price list 0. The subquery sums the client's ACTUALIZAD balances in the
        ' document's currency.
        ssql += " Select V.cve_documento,V.id_sucursal,  Coalesce(SERIE,'') as SerieFiscal, concepto,importe,iva,total,V.c_FormaPago,V.c_Tasa, "
        ssql += " V.numero, V.NoCtaPago, V.tipodoc, V.concepto, Coalesce(V.c_FormaPago,'99') as c_FormaPago, "
        ssql += " Coalesce(V.c_Moneda,'MXN') as c_Moneda, "
        ssql += "V.tcambio, V.tipodoc, V.sEstatus,  V.Id_Vendedor,'Cancelacion de ' as Observaciones,  (Select CoalEsce(Sum(d.SaldoDocto),0) "
        ssql += " From CLI_EdoCta d Where d.id_cliente = C.id_cliente And d.moneda = V.moneda And d.sEstatus ='ACTUALIZAD') as saldoactual, CoalEsce(c.plazo,0) as plazocli,"
        ssql += " CoalEsce(c.limitecredito, 0) As limite , CoalEsce(c.id_precio,0) As id_precio  "
        ssql += " From  CLI_EdoCta V, Clientes C    "
        ssql += " Where V.id_Cliente = C.id_Cliente "
        ssql += "And V.cve_documento = @cve_documento   "

        cmd = New SqlCommand(ssql, Conexiones.Glb_cnnServer)
        cmd.Parameters.AddWithValue("@cve_documento", Trim(txtMovimientoFactura.Text))
        rs = cmd.ExecuteReader

        If rs.HasRows Then

            ' Should several rows match, each overwrites the fields and the last one wins.
            Do While rs.Read()


                lblTipoDocto.Text = Trim(rs.Item("tipodoc"))
                txtFolioFactura.Text = Trim(rs.Item("numero"))
                txtSerieFactura.Text = rs.Item("SerieFiscal").ToString.Trim
                ' A client code of 000000 sets iCambiaCliente to 1.
                If TxtCliente.Text.Trim = "000000" Then
                    iCambiaCliente = 1
                End If
                txtObservaciones.Text = Trim(rs.Item("Observaciones"))
                txtCtaBancaria.Text = Trim(rs.Item("NoCtaPago"))
                TxtImpIva.Text = Trim(rs.Item("iva"))
                txtImporte.Text = Trim(rs.Item("importe"))
                txtTotal.Text = Trim(rs.Item("total"))
                TxtConcepto.Text = "Cancelacion de " & Trim(rs.Item("concepto"))
                CboFormaPago.SelectedValue = rs.Item("c_FormaPago")
                CboMoneda.SelectedValue = Trim(rs.Item("c_Moneda"))
                txtTipoCambio.Text = Trim(rs.Item("tcambio"))
                ' The vendor list is refilled for this client and the document's branch before the
                ' vendor is selected, so the selected value can exist in the list.
                pubRellenarCboVendedores(CboVendedor, False, RTrim(Me.TxtCliente.Text), Trim(rs.Item("Id_Sucursal")))
                CboVendedor.SelectedValue = rs.Item("id_vendedor")
                CboTasaImpArt.SelectedValue = CDec(rs.Item("c_Tasa"))
                iPlazo = Val(rs.Item("PlazoCli")) 'Plazo por cliente
                iPrecioxCliente = Val(rs.Item("id_precio"))

            Loop

            iOpcEx1 = 1

        End If

        rs.Close()
        rs = Nothing

        Exit Sub
L0:
        ' The error path closes the reader if it was opened, then reports Err.Description.
        If rs IsNot Nothing Then rs.Close()
        rs = Nothing
        MsgBox(Err.Description, CType(MsgBoxStyle.OkOnly, MsgBoxStyle), "Error ( TraerDatosDevolucion )")
    End Sub
    ''' <summary>
    ''' Requires a client and AccionPedidoVenta 1 or 2. It opens the picker for documents to relate,
    ''' filtered by client, branch and currency. It records the single chosen relation and loads
    ''' that document.
    ''' </summary>
    Private Sub btnSelFactura_Click(sender As Object, e As EventArgs) Handles btnSelFactura.Click
        Dim drRelCfdi As DataRow
        On Error Resume Next
        If Len(Trim(TxtCliente.Text)) <= 0 Then
            MsgBox("Debes Especificar el Cliente ", MsgBoxStyle.Exclamation, "Cliente no valido")
            Exit Sub
        End If

        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then

            frmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text
            frmSelCFDiaRelacionar.cboSucursal.Text = cboSucursal.Text
            frmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text 'Guardamos el cliente en el control auxiliar para no perderlo
            frmSelCFDiaRelacionar.txtMonedaDefault.Text = CboMoneda.SelectedValue
            frmSelCFDiaRelacionar.txtSucursalDefault.Text = cboSucursal.SelectedValue
            frmSelCFDiaRelacionar.txtTipoDoctoGenera.Text = "NC_CHQ_DEV"
            frmSelCFDiaRelacionar.txtTipoDoctoDefault.Text = "PAGO"
            frmSelCFDiaRelacionar.chkConSaldo.Checked = False


            frmSelCFDiaRelacionar.ShowDialog()

            ' A blank Glb_sUUIDRel means no document was picked, so nothing changes.
            If Len(Trim(Glb_sUUIDRel)) > 0 Then

                ' Clearing first keeps just one related CFDI; columns 0, 1 and 2 hold this
                ' movement, the related document and its UUID.
                dtRelCfdi.Rows.Clear()
                drRelCfdi = dtRelCfdi.NewRow

                drRelCfdi.Item(0) = txtMovimiento.Text
                drRelCfdi.Item(1) = Glb_sCveDocumentoFacturaRel
                drRelCfdi.Item(2) = Glb_sUUIDRel
                dtRelCfdi.Rows.Add(drRelCfdi)
                ' txtMovimientoFactura must be set before CargaFactura, which reads it as the
                ' document key.
                txtMovimientoFactura.Text = Glb_sCveDocumentoFacturaRel
                txtUUIDFact.Text = Glb_sUUIDRel


                CargaFactura()


            End If

        End If
    End Sub
    Private Sub txtImporte_TextChanged(sender As Object, e As EventArgs) Handles txtImporte.TextChanged
        ' The focus check limits recalculation to user typing; when CalcularTotalArticulo writes
        ' into txtTotal, that box is not focused, so the handlers do not call each other.
        If txtImporte.Focused = True Then
            CalcularTotalArticulo(1)
        End If
    End Sub

    Private Sub CboTasaImpArt_LostFocus(sender As Object, e As EventArgs) Handles CboTasaImpArt.LostFocus
        CalcularTotalArticulo(1)
    End Sub
    Private Sub txtTotal_TextChanged(sender As Object, e As EventArgs) Handles txtTotal.TextChanged
        If txtTotal.Focused = True Then
            CalcularTotalArticulo(2)
        End If
    End Sub
    ''' <summary>
    ''' Option 1 works forward from the importe and option 2 backward from the total, both at the
    ''' rate in CboTasaImpArt; blank or non-numeric amounts count as 0.
    ''' </summary>
    Sub CalcularTotalArticulo(ByVal iOpc As Integer)

        Dim iIva As Double, ImporteCant As Double, iImpuesto As Double, iTotal As Double
        Dim iFinalImporte As Double
        ' Calculation runs only after CargaFactura found the related document, which sets iOpcEx1
        ' to 1.
        If iOpcEx1 <> 1 Then Exit Sub ' Evitamos que haga el calculo si se ingresa una factura
        If iOpc = 1 Then 'Calculamos con importe
            iIva = Val(CboTasaImpArt.Text)
            ImporteCant = IIf(txtImporte.Text.Trim.Length > 0 And IsNumeric(txtImporte.Text) = True, txtImporte.Text, 0)
            ' With importe 100 and rate 16, the tax is 16.00 and the total 116.00.
            iImpuesto = ImporteCant * (iIva / 100)
            iTotal = ImporteCant + iImpuesto
            TxtImpIva.Text = FormatNumber(iImpuesto, 2)
            txtTotal.Text = FormatNumber(iTotal, 2)
        ElseIf iOpc = 2 Then 'Calculamos con total
            iIva = Val(CboTasaImpArt.Text)
            iTotal = IIf(Me.txtTotal.Text.Trim.Length > 0 And IsNumeric(Me.txtTotal.Text) = True, Me.txtTotal.Text, 0)
            ' Takes the tax out of a tax-inclusive total: 116 at 16 gives 116 minus 116/1.16,
            ' which is 16.00, leaving importe 100.00.
            iImpuesto = iTotal - (iTotal / (1 + (iIva / 100)))

            iFinalImporte = iTotal - iImpuesto 'Obtenemos el importe con el total
            txtImporte.Text = FormatNumber(iFinalImporte, 2)
            TxtImpIva.Text = FormatNumber(iImpuesto, 2)

        End If

    End Sub
    Private Sub TxtCliente_TextChanged(sender As Object, e As EventArgs) Handles TxtCliente.TextChanged

    End Sub
End Class
