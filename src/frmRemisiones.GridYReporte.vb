' Handles clicks in the sales-document grid and printing for the sales-document screen. A click in
' the main grid fetches the document's type and status through Conexiones.DameEstatusPedidoVenta.
' Depending on the column, it then turns a quote into a sales order, opens dialogs to place or
' remit an order, revokes a document, records client authorization or shows an accounting policy.
' After each change it reloads the grid with RellenaGrid. The report button uses the same status
' lookup to choose a quote report built from dtReporte or a CFDI report built from
' dtRptCFDI_Factura and dtRptCFDI_InfoBancaria; either one is loaded into the shared Reporte
' object and shown in a new FrmReporte. The remaining code totals the order detail table and
' colours newly added article rows to flag shortages and incomplete classification.
Imports System.Data.SqlClient
Imports System.Data
Imports CrystalDecisions.CrystalReports.Engine
Imports torreVio.Conexiones
Imports torreVio.CreacionCartaPorte
Imports System.Net.Mail
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports CrystalDecisions.Shared
Imports System.Web.UI.WebControls
Imports Azure.Core
Imports Guifreaks.NavigationBar
Imports Azure.Storage.Blobs
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Web
Imports ThoughtWorks.QRCode.Codec
Imports System.Drawing
Imports System.Web.UI

Partial Public Class frmRemisiones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks an action by the clicked column's name. Type and status come from the database at
    ''' click time, keyed by the row's ColVenta value, so each action follows the state returned by
    ''' that lookup and not other grid cells.
    ''' </summary>
    Private Sub Grid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

        On Error GoTo L1

        Dim renglon As Integer
        Dim MovId As String
        Dim sFecha, sTipodeDocumento, sEstatus As String
        Dim RetResult() As String
        Dim RemisionResultR() As String
        Dim EstatusPedidoR() As String
        Dim RevocacionResultR() As String


        ' Header clicks arrive with RowIndex -1. This check returns before the wait cursor is set,
        ' so there is nothing to restore.
        renglon = e.RowIndex
        If renglon < 0 Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor

        MovId = Grid.Rows(renglon).Cells("ColVenta").Value


        ' The result is read by position. Element 0 equal to "0" means no record was found.
        ' Element 1 holds a stage compared with CAPTURA and COLOCADO, 2 the document type, 3 a
        ' client-authorization flag, 4 a yes/no approval and 5 a pending action.
        EstatusPedidoR = Conexiones.DameEstatusPedidoVenta(MovId)

        If EstatusPedidoR(0) = "0" Then
            MsgBox("No se ha podido localizado informacion para la cotizacion : " & MovId, MsgBoxStyle.Exclamation, "Error al verificar datos de cotizacion")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If


        sFecha = EstatusPedidoR(1)
        sTipodeDocumento = EstatusPedidoR(2)

        sEstatus = EstatusPedidoR(3).ToString().Trim


        ' sAutorizado and sAccion are not declared in this method, so these values remain in
        ' variables outside it after the click ends.
        sAutorizado = EstatusPedidoR(4)
        sAccion = EstatusPedidoR(5)


        If Grid.CurrentCell.RowIndex <= Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then
            If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLACCION" Then

                ' GENERAR PEDIDO DE VENTA A PARTIR DE UNA COTIZACION
                If sTipodeDocumento.Trim.ToUpper = "COTIZACION" Then

                    ' A first element that Val turns into 0 means success, and element 2 carries
                    ' the new order's folio for the message. Any other code leaves the handler
                    ' without a message.
                    RetResult = Conexiones.CLI_SP_GenerarPedidoVta(MovId.Trim)
                    If Val(RetResult(0)) = 0 Then
                        MsgBox("Se generó el Pedido de Venta  - " & Trim(RetResult(2)) & " Correctamente", MsgBoxStyle.Information, "Registro de Documento")
                        RellenaGrid()
                    Else
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                End If

                ' Tested after the quote block without ElseIf, but a single type value can match
                ' only one of the two.
                If sTipodeDocumento.Trim.ToUpper = "PEDIDO_VTA" Or sTipodeDocumento.Trim.ToUpper = "PREFACTURA" Then

                    ' Here sFecha works as a stage. CAPTURA opens the placement dialog and
                    ' COLOCADO opens remission; any other stage does nothing in this block.
                    If sFecha.Trim.ToUpper = "CAPTURA" Then

                        'ABRIR PEDIDO PARA SU VERIFICACION COMPROMETIDO
                        frmColocarPedidoVta.lblPedido.Text = MovId.Trim
                        ' The folio is written into the default instance's label before ShowDialog
                        ' so the dialog knows which order to work on. The grid is reloaded only
                        ' after the modal closes.
                        frmColocarPedidoVta.ShowDialog()
                        RellenaGrid()

                    ElseIf sFecha.Trim.ToUpper = "COLOCADO" Then
                        'REMISIONAR PEDIDO

                        Dim f As New frmFacturarPedidoVta()
                        ' The invoicing form is put into remission mode by hiding its invoice
                        ' button and showing its remit button. A new instance is built each time,
                        ' so these settings never carry over between clicks.
                        f.btnFacturar.Visible = False
                        f.btnRemisionar.Visible = True
                        f.lblPedido.Text = MovId.Trim
                        f.ShowDialog()
                        RellenaGrid()

                    End If

                End If


                ' The pending action is checked for every document type, after the blocks above
                ' and still inside the action column, using sAccion from this click's lookup.
                Select Case sAccion
                    Case "REVOCAR", "CANCELAR"

                        'SE REQUIERE LA AUTORIZACION PARA REVOCAR LA PROFORMA U PEDIDO
                        If Not UCase(Trim(sAutorizado)) = "SI" Then
                            MsgBox("El movimiento aun no ha sido autorizado para su Cancelacion ", MsgBoxStyle.Information, "Revocacion de Movimiento")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If MsgBox("Deseas Revocar  el Documento : " & Trim(MovId) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        ' A trimmed code of "0" means success, and element 2 names the
                        ' cancellation movement shown to the user. Other codes leave the grid as
                        ' it was, with no message from this block.
                        RevocacionResultR = Conexiones.CLI_SP_CancelaRemision(MovId.Trim)

                        If RevocacionResultR(0).ToString.Trim = "0" Then
                            MsgBox("La Remision " & MovId.Trim & " ha sido Revocada satisfactoriamente con el movimiento de Cancelacion " & RevocacionResultR(2).ToString.Trim, MsgBoxStyle.Exclamation, "Atencion")
                            RellenaGrid()
                        End If


                End Select


            ElseIf Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLAUTORIZOCLIENTE" Then

                ' Client authorization applies only to COTIZACION and PREFACTURA documents; clicks
                ' on other types are ignored.
                If sTipodeDocumento.Trim.ToUpper <> "COTIZACION" And sTipodeDocumento.Trim.ToUpper <> "PREFACTURA" Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                If sEstatus.ToString.Trim = "1" Then
                    'YA FUE RECIBIDA LA AUTORIZACION POR PARTE DEL CLIENTE
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                If MsgBox("¿Estas seguro que el cliente autorizo la  " & sTipodeDocumento.Trim.ToUpper & " -" & MovId & "? , una vez autorizada por el cliente no sera posible modificar la informacion", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Autorizacion de Cotizacion ") = MsgBoxResult.Yes Then
                    'PROCEDER A TRASPASAR A REMISION
                    RemisionResultR = New String(2) {}

                    ' When Val of element 0 is 0 the authorization was recorded, and the grid is
                    ' reloaded to show the new state.
                    RemisionResultR = Conexiones.CLI_SP_AutorizaCotizacion(MovId.Trim)
                    If Val(RemisionResultR(0)) = 0 Then
                        RellenaGrid()
                    Else
                        MsgBox("No se ha podido Autorizar la " & sTipodeDocumento.Trim.ToUpper, MsgBoxStyle.Information, "Error al Autorizar estatus")
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                Else
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If


            ElseIf Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Or Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLCPOLIZA" Then
                ' Both policy columns open the same viewer; the column clicked decides which
                ' cell's policy number is used.
                Dim Poliza As String
                If Grid.Columns(e.ColumnIndex).Name.ToUpper.Trim = "COLPOLIZA" Then
                    Poliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value.ToString)
                Else
                    Poliza = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCPoliza").Value.ToString)
                End If

                ' An empty policy cell means there is nothing to open, so the click ends quietly.
                If Trim(Poliza) = "" Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                ' Company, policy number and the CONSULTA mode are filled in before ShowDialog so
                ' the viewer opens on that policy in consultation mode.
                With frmVerCtbPoliza
                    .CmbEmpresa.Text = Glb_Id_Empresa
                    .TxtPoliza.Text = Poliza
                    .TxtAccion.Text = "CONSULTA"
                    .ShowDialog()
                    .Close()
                End With
                ' Assigning Nothing to a default form instance disposes it, so the next policy
                ' click starts a fresh viewer with no leftover field values.
                frmVerCtbPoliza = Nothing
            End If

        End If

' Normal end of the handler; it restores the cursor set before the lookup.
L0:
        Me.Cursor = Cursors.Default
        Exit Sub


L1:
        ' Every error in this handler ends here and restores the cursor.
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error " + Err.Number.ToString)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints the selected document. Quotes and orders in the CAPTURA stage get the quote report,
    ''' REMISION documents get the CFDI report, and every other type gets a message instead.
    ''' </summary>
    Private Sub CmdReporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReporte.Click

        ' Any failure here shows the error text. A reader left open by the failure is closed.
        On Error GoTo L0

        Dim Renglon As Integer
        Dim Movimiento As String   'Solicitud.
        Dim Cliente As String
        Dim Rec As SqlClient.SqlDataReader
        Dim x As DataRow

        Dim EstatusPedidoR() As String
        Dim sFecha As String
        Dim sTipodeDocumento As String
        Dim rpt_encabezado As DataRow
        Dim sMecanico As String = ""

        ' Needs a current row; without one, CurrentRow is Nothing and reading Index sends control
        ' to L0.
        Renglon = Grid.CurrentRow.Index
        Cursor.Current = Cursors.WaitCursor
        'Validar que el Cursor este posicionado en algun Renglon
        If Renglon < 0 Then Exit Sub

        Movimiento = Grid.Rows(Renglon).Cells("ColVenta").Value
        Cliente = Grid.Rows(Renglon).Cells("ColCliente").Value

        ' Same positional result as in the grid click, with element 1 as the stage and element 2
        ' as the type.
        EstatusPedidoR = Conexiones.DameEstatusPedidoVenta(Movimiento)
        sFecha = EstatusPedidoR(1)
        sTipodeDocumento = EstatusPedidoR(2)

        If sTipodeDocumento.Trim.ToUpper = "COTIZACION" Or sTipodeDocumento.Trim.ToUpper = "PEDIDO_VTA" Then

            If sFecha.Trim.ToUpper = "CAPTURA" Then
                ' Both values go to formula fields rather than table columns, so the report shows
                ' a single value for each, taken from the rows as described below.
                Dim iTiempoEntrega As Integer = 0
                Dim iFlete As Integer = 0

                ' Each reader row carries both document-header columns and article columns, and
                ' each becomes one dtReporte row, so header data repeats on every row.
                Rec = Conexiones.SP_ReporteVentas(Movimiento)
                ' Clearing first keeps rows from an earlier print out of this report.
                dtReporte.Rows.Clear()
                Do While Rec.Read()

                    rpt_encabezado = dtReporte.NewRow

                    rpt_encabezado("NombreEmpresa") = Rec("NombreEmpresa").ToString
                    rpt_encabezado("Detalle1") = Rec("Detalle1").ToString
                    rpt_encabezado("Detalle2") = RTrim(Rec("Detalle2").ToString)
                    rpt_encabezado("RFCEmpresa") = Rec("RFCEmpresa").ToString
                    rpt_encabezado("TelefonoEmpresa") = Rec("TelefonoEmpresa").ToString

                    ' Every row overwrites this value, so the formula receives the last row's
                    ' delivery time. The implicit conversion to Integer sends non-numeric text to
                    ' L0.
                    iTiempoEntrega = Rec("TiempoEntrega").ToString()

                    rpt_encabezado("tipodocto") = Rec("tipodocto").ToString
                    rpt_encabezado("folio") = Rec("folio").ToString
                    rpt_encabezado("fecha") = Format(Rec("fecha"), "dd/MM/yyyy HH:mm:ss")
                    rpt_encabezado("movimiento") = Rec("movimiento").ToString
                    rpt_encabezado("id_cliente") = Rec("id_cliente").ToString
                    rpt_encabezado("Nombre") = Rec("Nombre").ToString
                    rpt_encabezado("direccion") = Rec("direccion").ToString
                    rpt_encabezado("entrecalles") = Rec("entrecalles").ToString
                    rpt_encabezado("colonia") = Rec("colonia").ToString
                    rpt_encabezado("ciudad") = Rec("ciudad").ToString
                    rpt_encabezado("edo") = Rec("edo").ToString
                    rpt_encabezado("pais") = Rec("pais").ToString
                    rpt_encabezado("cp") = Rec("cp").ToString
                    rpt_encabezado("rfc") = Rec("rfc").ToString
                    rpt_encabezado("moneda") = Rec("moneda").ToString
                    rpt_encabezado("tcambio") = Rec("tcambio").ToString
                    rpt_encabezado("observaciones") = Rec("observaciones").ToString
                    rpt_encabezado("oc") = Rec("oc").ToString
                    rpt_encabezado("tipocredito") = Rec("tipocredito").ToString
                    rpt_encabezado("PLAZO") = Rec("PLAZO").ToString
                    rpt_encabezado("fechavence") = Rec("fechavence").ToString
                    rpt_encabezado("concepto") = Rec("concepto").ToString
                    rpt_encabezado("ID_VENDEDOR") = Rec("ID_VENDEDOR").ToString
                    rpt_encabezado("NombreVendedor") = Rec("NombreVendedor").ToString

                    rpt_encabezado("SobrePedido") = Rec("SobrePedido").ToString()
                    ' iFlete changes only on rows whose SobrePedido is above 0. For example, rows
                    ' (SobrePedido 2, Porc 5) then (0, 0) end with 1, while a single row (2, 0)
                    ' ends with 0.
                    If CInt(Rec("SobrePedido").ToString()) > 0 Then
                        If CInt(Rec("Porc_Sobre_Pedido").ToString()) > 0 Then
                            iFlete = 1
                        Else
                            iFlete = 0
                        End If
                    End If

                    rpt_encabezado("articulo") = Rec("articulo").ToString
                    rpt_encabezado("Descripcion") = Rec("Descripcion").ToString
                    rpt_encabezado("unidadvta") = Rec("unidadvta").ToString
                    rpt_encabezado("cantidad") = Rec("cantidad").ToString
                    rpt_encabezado("precioventa") = Rec("precioventa").ToString
                    rpt_encabezado("importeart") = Rec("importeart").ToString
                    rpt_encabezado("ivaart") = Rec("ivaart").ToString
                    rpt_encabezado("impuestoart") = Rec("impuestoart").ToString
                    rpt_encabezado("descuentoart") = Rec("descuentoart").ToString
                    rpt_encabezado("subtotalart") = Rec("subtotalart").ToString

                    rpt_encabezado("subtotal") = Rec("subtotal").ToString
                    rpt_encabezado("impuesto") = Rec("impuesto").ToString
                    rpt_encabezado("descuento") = Rec("descuento").ToString
                    rpt_encabezado("total") = Rec("total").ToString

                    rpt_encabezado("Caso") = Rec("Caso").ToString
                    rpt_encabezado("ServicioTaller") = Rec("ServicioTaller").ToString

                    ' Keeps the first non-blank mechanic. If the first row's mechanic is blank and
                    ' the second's is filled, the first row stays blank and every later row
                    ' carries the second's value.
                    If Len(Trim(sMecanico)) <= 0 Then
                        sMecanico = Rec("Mecanico").ToString
                    End If
                    rpt_encabezado("Mecanico") = sMecanico

                    ' The logo on the main MDI form is converted to bytes for each row because the
                    ' report reads it as a column.
                    rpt_encabezado("logo") = Conexiones.imgToByteConverter(MdiPrincipal.PicLogo.Image)
                    dtReporte.Rows.Add(rpt_encabezado)
                    'Aquí va todo lo que se deba ejecutar por cada vuelta, generalmente un Add.

                Loop

                ' Closed once all rows are copied; from here on the report reads only dtReporte.
                Rec.Close()

                Dim Fr As New FrmReporte
                ' NombreReporteCrystal and Reporte live outside this method and are reused by both
                ' report branches. The file is looked up under GlbRutaAccesoReportes, then the
                ' Glb_Modulo folder.
                NombreReporteCrystal = "rptCotizacion.rpt"

                Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
                'Asignar Valores a los campos fórmula
                Reporte.DataDefinition.FormulaFields("TiempoEntrega").Text = iTiempoEntrega
                ' The formula values are set after Load, which provides the formula fields they
                ' write to.
                Reporte.DataDefinition.FormulaFields("ConFlete").Text = iFlete

                Reporte.SetDataSource(dtReporte)

                Fr.Visor.ReportSource = Reporte

                Fr.WindowState = FormWindowState.Maximized
                ' Show is modeless, so the user can go back to the grid while the report stays
                ' open.
                Fr.Show()

            Else
                MsgBox("La cotizacion no presenta un estatus Captura, imposible generar impresion", MsgBoxStyle.Information, "Impresion de Cotizacion")

            End If

        ElseIf sTipodeDocumento.Trim.ToUpper = "REMISION" Then

            ' The historic checkbox passes the SP_ReporteCFDI_33_H procedure name; otherwise the
            ' call relies on the method's default procedure.
            If chkhistorico.Checked = True Then
                Rec = Conexiones.SP_ReporteCFDI_33_A(Movimiento, "SP_ReporteCFDI_33_H")
            Else
                Rec = Conexiones.SP_ReporteCFDI_33_A(Movimiento)
            End If


            dtRptCFDI_Factura.Rows.Clear()
            Dim ctrl As OperacionesController = New OperacionesController
            ' The carta porte complement text is built once for the movement and copied into every
            ' invoice row.
            Dim Text_CCPorte As String = ctrl.ComplementoCartaPorteFactura(Movimiento)

            Do While Rec.Read()
                x = dtRptCFDI_Factura.NewRow
                x("versionCFDI") = Rec("version_cfdi").ToString
                x("uuid") = Rec("uuid").ToString
                x("fechatimbrado") = Rec("fechatimbrado").ToString
                x("sellocfd") = Rec("sellocfd").ToString
                x("sellosat") = Rec("sellosat").ToString
                x("nocertificado") = Rec("nocertificado").ToString
                x("nocertificadosat") = Rec("nocertificadosat").ToString
                x("cadenasat") = Rec("cadenasat").ToString
                x("nombreempresa") = Rec("nombreempresa").ToString
                x("detalle1") = Rec("detalle1").ToString
                x("telefonoempresa") = Rec("telefonoempresa").ToString
                x("detalle2") = RTrim(Rec("detalle2").ToString)
                x("rfcempresa") = Rec("rfcempresa").ToString
                x("lugarexpedicion") = Rec("lugarexpedicion").ToString
                x("ExpedidoEn") = Rec("ExpedidoEn").ToString
                x("regimenfiscal") = Rec("regimenfiscal").ToString
                x("usocfdi") = Rec("usocfdi").ToString
                x("metodopago") = Rec("metodopago").ToString
                x("formapago") = Rec("formapago").ToString
                x("noctapago") = Rec("noctapago").ToString
                x("moneda") = Rec("moneda").ToString
                x("tcambio") = Rec("tcambio").ToString
                x("observaciones") = Rec("observaciones").ToString
                x("oc") = Rec("oc").ToString
                x("tipodocto") = Rec("tipodocto").ToString
                x("seriefiscal") = Rec("seriefiscal").ToString
                x("folio") = Rec("folio").ToString
                ' Dates use the full month name of the current culture and are upper-cased for
                ' printing.
                x("fecha") = UCase(Format(Rec("fecha"), "dd/MMMM/yyyy HH:mm:ss"))
                x("movimiento") = Rec("movimiento").ToString
                x("id_cliente") = Rec("id_cliente").ToString
                x("nombre") = Rec("nombre").ToString
                x("regimen_cliente") = Rec("cli_RegimenFiscal").ToString
                x("rfc") = Rec("rfc").ToString
                x("direccion") = Rec("direccion").ToString
                x("entrecalles") = Rec("entrecalles").ToString
                x("colonia") = Rec("colonia").ToString
                x("ciudad") = Rec("ciudad").ToString
                x("edo") = Rec("edo").ToString
                x("pais") = Rec("pais").ToString
                x("cp") = Rec("cp").ToString
                x("tipocredito") = Rec("tipocredito").ToString
                x("plazo") = Rec("plazo").ToString
                x("fechavence") = UCase(Format(Rec("fechavence"), "dd/MMMM/yyyy"))
                x("concepto") = Rec("concepto").ToString
                x("id_vendedor") = Rec("id_vendedor").ToString
                x("nombrevendedor") = Rec("nombrevendedor").ToString
                x("emailvendedor") = Rec("emailvendedor").ToString
                x("c_claveprodserv") = Rec("c_claveprodserv").ToString
                x("c_claveunidad") = Rec("c_claveunidad").ToString
                x("articulo") = Rec("articulo").ToString
                x("descripcion") = Rec("descripcion").ToString
                x("unidadvta") = Rec("unidadvta").ToString
                x("cantidad") = Rec("cantidad").ToString
                x("precioventa") = Rec("precioventa").ToString
                x("importeart") = Rec("importeart").ToString
                x("ivaart") = Rec("ivaart").ToString
                x("impuesto") = Rec("impuesto").ToString
                x("impuestoart") = Rec("impuestoart").ToString
                x("descuentoart") = Rec("descuentoart").ToString
                x("subtotalart") = Rec("subtotalart").ToString

                x("subtotal") = Rec("subtotal").ToString
                x("impuestos") = Rec("impuestos").ToString
                x("impuestosret") = Rec("impuestosret").ToString
                x("descuentos") = Rec("descuentos").ToString
                x("total") = Rec("total").ToString
                x("renglones") = Rec("renglones").ToString


                x("caso") = Rec("caso").ToString
                x("serviciotaller") = Rec("serviciotaller").ToString
                x("mecanico") = Rec("mecanico").ToString

                x("Cfdi_TipoRelacion") = Rec("Cfdi_TipoRelacion").ToString
                x("CFDI_Rel") = Rec("CFDI_Relacionados").ToString

                ' Same first-non-blank mechanic rule as in the quote report, applied across the
                ' invoice rows.
                If Len(Trim(sMecanico)) <= 0 Then
                    sMecanico = Rec("Mecanico").ToString
                End If
                x("Mecanico") = sMecanico

                x("Caso") = Rec("Caso")

                'Agregar la Representación Impresa del CFDI

                Dim CadenaQR As String = ""
                Dim ImporteLetra As String = ""

                ' The amount in words comes from the row's total and its currency code and is
                ' stored trimmed.
                ImporteLetra = NumeroaPesos(Rec("total"), Rec("c_Moneda").ToString())
                x("ImporteconLetra") = ImporteLetra.Trim()

                ' The cbb text from the database is encoded as a QR image. The image passes
                ' through the imgQR picture box before being stored as bytes on each row.
                CadenaQR = Rec("cbb").ToString()

                imgQR.Image = Conexiones.GeneraQR(CadenaQR)

                x("qr") = Conexiones.imgToByteConverter(imgQR.Image)
                x("logo") = Conexiones.imgToByteConverter(MdiPrincipal.PicLogo.Image)
                x("Text_CCPorte") = Text_CCPorte
                dtRptCFDI_Factura.Rows.Add(x)

            Loop

            Rec.Close()
            'RECUPERAR INFORMACION DE CUENTAS BANCARIAS
            Rec = CLI_SP_InfoCtaBancariasxMovto(Movimiento)
            dtRptCFDI_InfoBancaria.Rows.Clear()
            Do While Rec.Read()

                x = dtRptCFDI_InfoBancaria.NewRow()
                x("Banco") = Rec("Banco").ToString()
                x("Cuenta") = Rec("Cuenta").ToString()
                x("Clabe") = Rec("Clabe").ToString()
                x("Movimiento") = Movimiento
                dtRptCFDI_InfoBancaria.Rows.Add(x)

            Loop
            Rec.Close()

            Dim fr As New FrmReporte

            NombreReporteCrystal = "CFDI33_A.rpt"
            Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
            ' Tables are addressed by position, so the report's first table must take the invoice
            ' rows and its second the bank accounts.
            Reporte.Database.Tables(0).SetDataSource(dtRptCFDI_Factura)
            Reporte.Database.Tables(1).SetDataSource(dtRptCFDI_InfoBancaria)

            fr.Visor.ReportSource = Reporte
            fr.WindowState = FormWindowState.Maximized
            fr.Show()
        Else
            ' Reached for any document type other than COTIZACION, PEDIDO_VTA and REMISION.
            MsgBox("La cotizacion no presenta un estatus Actualizado, imposible generar impresion", MsgBoxStyle.Information, "Impresion de Cotizacion")
        End If
        ' Keeps a successful run from falling into the error block.
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar generar el reporte")
        If Rec IsNot Nothing AndAlso Not Rec.IsClosed Then Rec.Close()
    End Sub

    ''' <summary>
    ''' Opens the article picker, which leaves the choice in Glb_Articulo. The code and name boxes
    ''' are then filled, and the LostFocus handler runs so a picked article goes through the same
    ''' lookup as a typed code. With Resume Next, a failing step is skipped and the following steps
    ''' still run.
    ''' </summary>
    Private Sub BtnBuscarArticulo_Click_1(sender As Object, e As EventArgs) Handles BtnBuscarArticulo.Click
        On Error Resume Next
        resetArticulo()
        frmSelArticulo.ShowDialog()
        TxtCodigoArticulo.Text = Glb_Articulo
        TxtNombreArticulo.Text = TraeArticulo(TxtCodigoArticulo.Text, "")
        TxtCodigoArticulo_LostFocus(sender, e)
    End Sub

    Private Sub GridArti_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles GridArti.CellBeginEdit
    End Sub

    Private Sub GridArti_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GridArti.CellEndEdit

    End Sub

    Private Sub GridArti_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridArti.CellDoubleClick


    End Sub


    ''' <summary>
    ''' Fills the total boxes from dtDetallePedidoVta with DataTable.Compute. The article count
    ''' counts codigoArticulo values, while the line count uses Rows.Count. The subtotal box shows
    ''' the sum of importe and the amount box the sum of subtotal.
    ''' </summary>
    Public Sub TotalesDocumentoVta()

        If dtDetallePedidoVta.Rows.Count > 0 Then
            TxtTotArticulos.Text = FormatNumber(dtDetallePedidoVta.Compute("count(codigoArticulo)", ""), 0)
            txtTotDescuentos.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(dscto)", ""), 2)
            TxtTotImpIva.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(impiva)", ""), 2)
            TxtTotRenglones.Text = FormatNumber(dtDetallePedidoVta.Rows.Count(), 0)
            TxtTotSubTotal.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(importe)", ""), 2)
            txtTotImporte.Text = FormatNumber(dtDetallePedidoVta.Compute("sum(subtotal)", ""), 2)
        Else
            ' With no rows the sums have no number to format, so zeros are written directly.
            TxtTotArticulos.Text = 0
            txtTotDescuentos.Text = 0
            TxtTotImpIva.Text = 0
            TxtTotRenglones.Text = 0
            TxtTotSubTotal.Text = 0
            txtTotImporte.Text = 0

        End If

    End Sub

    ''' <summary>
    ''' Styles only the rows in this batch; for example, RowIndex 4 with RowCount 2 colours rows 4
    ''' and 5.
    ''' </summary>
    Private Sub GridArti_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles GridArti.RowsAdded

        On Error GoTo L0

        Dim iCantidad As Integer
        Dim iPedidos As Integer
        Dim iInventariable As Integer

        Dim sDivision, sDepto As String
        Dim sFamilia As String

        For r As Integer = e.RowIndex To e.RowIndex + e.RowCount - 1
            ' These cells are read as Integer, so a Nothing value becomes 0.
            iCantidad = GridArti.Rows(r).Cells("Cantidad").Value
            iPedidos = GridArti.Rows(r).Cells("ColDisponible").Value
            iInventariable = GridArti.Rows(r).Cells("ColInventariable").Value

            sDivision = GridArti.Rows(r).Cells("ColDivision").Value
            sDepto = GridArti.Rows(r).Cells("ColDepto").Value
            sFamilia = GridArti.Rows(r).Cells("ColFamilia").Value

            GridArti.Rows(r).Cells("Cantidad").Style.BackColor = System.Drawing.Color.LightYellow
            ' Red when the quantity exceeds what is available on an inventory item. Quantity 5,
            ' available 3 and inventariable 1 gives red; with inventariable 0 the cell is green
            ' whatever the quantities.
            If iCantidad > iPedidos And iInventariable = 1 Then
                GridArti.Rows(r).Cells("ColDisponible").Style.BackColor = System.Drawing.Color.Red
            Else
                GridArti.Rows(r).Cells("ColDisponible").Style.BackColor = System.Drawing.Color.GreenYellow
            End If

            ' Division, department and family must all be non-blank, otherwise code and
            ' description turn red. A Nothing value fails on Trim and jumps to L0.
            If sDivision.Trim.Length > 0 And sDepto.Trim.Length > 0 And sFamilia.Trim.Length > 0 Then
            Else
                GridArti.Rows(r).Cells("CodigoArticulo").Style.BackColor = System.Drawing.Color.Red
                GridArti.Rows(r).Cells("Descripcion").Style.BackColor = System.Drawing.Color.Red
            End If
        Next

        Exit Sub
' An error ends the loop, so rows after the failing one in the same batch keep their default
' colours.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, Str(Err.Number) & "Error al Agregar el Renglon")

    End Sub
End Class
