' Filters and lists sales documents (quotations, sales orders, pre-invoices and invoices) in the
' form's grid, and handles the toolbar buttons that start a new document, open one for editing or
' viewing, export the grid or close the form. RellenaGrid turns the filter controls into a 14-item
' parameter array and passes it to CLI_SP_MostrarDoctosFacturacion. It then copies each returned
' row into Grid, working out the action, delivery and colour of each row. The edit and view
' handlers take the "ColVenta" value of the grid's current row and load that document with
' TraerDatosPedidoVenta. They then set the shared mode AccionPedidoVenta and switch controls on or
' off for that mode.
Imports System
Imports System.Data.SqlClient
Imports System.Math
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Color
Imports lib_q.D
Imports lib_q.SO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Web
Imports torreVio.BD
Imports torreVio.CFDI33_dll
Imports torreVio.BCL_Servicio
Imports lib_r.SO

Partial Public Class frmFacturacion
    Inherits Form

#Region "Controles"

    ''' <summary>
    ''' Rebuilds Grid from the database using the current filters and puts the record count in the
    ''' form caption. Any runtime error jumps to L0, which restores the cursor, closes the reader if
    ''' it was opened and shows the error text.
    ''' </summary>
    Public Sub RellenaGrid()
        On Error GoTo L0

        Dim id_sucursal As String
        Dim CveTipoDocto As String = ""
        Dim Estatus As String = ""
        Dim Vendedor As String = ""
        Dim Moneda As String
        Dim cliente As String = ""
        Dim TipoCredito As String = ""
        Dim formaPago As String = ""
        Dim Cotizacion As String = ""
        Dim TipoServicio As String = ""
        Dim FechaIni As String = ""
        Dim FechaFin As String = ""
        Dim PendienteTimbrar = 0
        Dim SinAcuse = 0


        If Trim(UCase(CboSucursalConsulta.Text)) = "TODOS" Or Trim(UCase(CboSucursalConsulta.Text)) = "TODAS" Or Trim(UCase(CboSucursalConsulta.Text)) = "0" Then
            id_sucursal = ""
        Else
            id_sucursal = CboSucursalConsulta.Text
        End If

        If cboTipoDoctoConsulta.Text <> "TODOS" Then
            CveTipoDocto = cboTipoDoctoConsulta.Text
        Else
            CveTipoDocto = ""
        End If

        If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
            Estatus = Trim(CboEstatusConsulta.Text)
        End If

        ' The test uses the displayed text, but the value sent is SelectedValue, the vendor key
        ' rather than the name.
        If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
            Vendedor = CboVendedorConsulta.SelectedValue.ToString.Trim
        Else
            Vendedor = ""
        End If

        ' Currency has no "all" case here; whatever SelectedValue holds is upper-cased and sent.
        Moneda = UCase(Trim(cboMonedaConsulta.SelectedValue))
        If Len(Trim(TxtClienteConsulta.Text)) = 0 Then
            cliente = ""
        Else
            cliente = TxtClienteConsulta.Text
        End If

        If CboTipoCreditoConsulta.Text.Trim.ToUpper <> "TODOS" Then
            TipoCredito = Trim(CboTipoCreditoConsulta.Text)
        Else
            TipoCredito = ""
        End If

        If (cboFormaPagoConsulta.Text.Trim.ToUpper <> "TODOS") Then
            formaPago = Trim(cboFormaPagoConsulta.SelectedValue)
        Else
            formaPago = ""
        End If

        If txtCotizacion.Text.Trim.Length > 0 Then
            Cotizacion = txtCotizacion.Text.Trim
        Else
            Cotizacion = ""
        End If

        If Len(Trim(CboTipoServicio.Text)) > 0 And Trim(CboTipoServicio.Text) <> "TODOS" Then
            TipoServicio = CboTipoServicio.Text
        Else
            TipoServicio = ""
        End If

        ' Widens the picked dates to whole days, so picking the same day for both gives the range
        ' from 00:00:00 to 23:59:59 of that day.
        FechaIni = Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00"
        FechaFin = Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59"

        ' The two checkboxes are exclusive here: when "pending stamping" is checked, SinAcuse
        ' stays 0 even if "without acknowledgement" is also checked.
        If chkFactPendTimbrar.Checked = True Then
            PendienteTimbrar = 1
        Else
            If chk_Fact_SinAcuse.Checked = True Then
                SinAcuse = 1
            End If
        End If

        ' The order of these 14 items is the parameter order the query routine expects. The
        ' integer flags end up as the text "0" or "1" in this String array.
        Dim FacturasTotal As String() = {id_sucursal, CveTipoDocto, Estatus, Vendedor, Moneda, cliente, TipoCredito, formaPago,
            Cotizacion, TipoServicio, FechaIni, FechaFin, PendienteTimbrar, SinAcuse}
        ' Starts the bar at half, 50 of 100, while the query runs.
        Barra.Value = 0
        Barra.Maximum = 100
        Barra.Value = 50

        Dim DOCTOS As SqlClient.SqlDataReader
        DOCTOS = CLI_SP_MostrarDoctosFacturacion(FacturasTotal)

        Dim ContRegistro As Integer = 0
        Cursor = Cursors.WaitCursor
        ' The grid is cleared only after the query returns, so a failed query leaves the previous
        ' rows on screen.
        Grid.Rows.Clear()

        Dim strAccion = ""
        Dim strUUID = ""
        Dim strAcuse = ""
        Dim strTipoEntrega = ""

        If DOCTOS.HasRows Then
            Do While DOCTOS.Read
                ' Inside the loop, Maximum is always set one above Value, so the bar stays full.
                ' For example, on the second row Value becomes 1, then Maximum becomes 2 and Value
                ' becomes 2.
                Barra.Value = ContRegistro
                strAccion = Trim(DOCTOS("Accion"))

                ' Only invoices keep the stored "Accion" text and show the CFDI UUID and
                ' cancellation acknowledgement. For other types the action is derived: a quotation
                ' gives "Generar Pedido", and an order or pre-invoice in CAPTURA or COLOCADO gives
                ' the next step. Anything else is left blank. These type checks match exact case,
                ' while the colour checks below upper-case the value first.
                If Trim(DOCTOS("CveTipoDocto")) = "FACTURA" Then
                    strUUID = Trim(DOCTOS("cfdi_uuid"))
                    strAcuse = Trim(DOCTOS("cfdi_canc_acuse"))
                Else
                    If Trim(DOCTOS("CveTipoDocto")) = "COTIZACION" Then
                        strAccion = "Generar Pedido"
                    ElseIf Trim(DOCTOS("CveTipoDocto")) = "PEDIDO_VTA" Or Trim(DOCTOS("CveTipoDocto")) = "PREFACTURA" Then
                        If Trim(DOCTOS("Estatus")).ToUpper = "CAPTURA" Then
                            strAccion = "Colocar Pedido"
                        ElseIf Trim(DOCTOS("Estatus")).ToUpper = "COLOCADO" Then
                            strAccion = "Generar Factura"
                        Else
                            strAccion = ""
                        End If
                    Else
                        strAccion = ""
                    End If
                    strUUID = ""
                    strAcuse = ""
                End If

                ' Delivery code 1 is shown as CLIENTE, 2 as REPARTO and any other value as dashes.
                If DOCTOS("iTipoentrega") = 1 Then
                    strTipoEntrega = "CLIENTE"
                Else
                    If DOCTOS("iTipoentrega") = 2 Then
                        strTipoEntrega = "REPARTO"
                    Else
                        strTipoEntrega = "------"
                    End If
                End If

                ' The values must stay in the grid's column order, because Rows.Add fills cells by
                ' position. Index 4 gets the delivery text, which is why the strikeout further
                ' down uses Cells(4).
                Grid.Rows.Add(Trim(strAccion), Trim(DOCTOS("CveTipoDocto")), Trim(DOCTOS("Sol. Autorizacion")), Trim(DOCTOS("id_sucursal")), strTipoEntrega,
                                Trim(DOCTOS("TipoServicio")), Trim(DOCTOS("MovimientoTaller")), Trim(DOCTOS("Caso")), Trim(DOCTOS("movimiento")), Trim(strUUID), Trim(DOCTOS("Estatus")), UCase(Trim(DOCTOS("EstadoSAT"))), Trim(DOCTOS("StatusCanc")), Trim(strAcuse),
                                Format(DOCTOS("Fecha"), "dd/MM/yyyy"), Trim(DOCTOS("Cotizacion")), Trim(DOCTOS("Poliza")), Trim(DOCTOS("CPoliza")), Trim(DOCTOS("Id_Cliente")), Trim(DOCTOS("NombreCliente")), Trim(DOCTOS("Concepto")), Trim(DOCTOS("Renglones")),
                                FormatNumber(DOCTOS("cantidad"), 2), FormatNumber(DOCTOS("SubTotal"), 2), FormatNumber(DOCTOS("impuestoart"), 2), FormatNumber(DOCTOS("descuentoart"), 2), FormatNumber(DOCTOS("neto"), 2),
                                Trim(DOCTOS("Moneda")), Trim(DOCTOS("Tcambio")), Trim(DOCTOS("TipoCredito")), Format(DOCTOS("Fum"), "dd/MM/yyyy HH:mm:ss"), Trim(DOCTOS("id_Usuario")), Trim(DOCTOS("RFC")), Trim(DOCTOS("c_ClaveCancelacion")), Trim(DOCTOS("MotivoCancelacion")), Trim(DOCTOS("UUID_RelCANC")))

                'Si es un PEDIDO_VTA, es esto.

                If Trim(DOCTOS("CveTipoDocto")).ToString.ToUpper = "PEDIDO_VTA" Then

                    ' Colours always go to the row just added, Rows.Count - 1. The row colour is
                    ' set first, and then single cells such as ColTipoDocto are set, which
                    ' override it for that cell.
                    If Trim(DOCTOS("Estatus")).ToString.ToUpper = "COLOCADO" Then
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Azure
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                    Else
                        If Trim(DOCTOS("Estatus")).ToString.ToUpper = "CANCELADO" Then
                            Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Silver
                            Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Maroon
                        Else
                            Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Silver
                            Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                        End If
                    End If
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = Color.CornflowerBlue
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = Color.White
                End If

                'Si es COTIZACION PINTO ESO.
                If Trim(DOCTOS("CveTipoDocto")).ToString.ToUpper = "COTIZACION" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.WhiteSmoke
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkBlue
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = Color.WhiteSmoke
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = Color.DarkBlue
                End If

                'Si es FACTURA,
                If Trim(DOCTOS("CveTipoDocto")).ToString.ToUpper = "FACTURA" Then
                    ' Invoices in ACTUALIZAD or NORMAL share the light-yellow row, REVOCADO gets
                    ' white on maroon, and other states keep the default row colour.
                    If Trim(DOCTOS("Estatus")).ToString.ToUpper = "ACTUALIZAD" Then
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                    Else
                        If Trim(DOCTOS("Estatus")).ToString.ToUpper = "NORMAL" Then
                            Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                            Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                        Else
                            If Trim(DOCTOS("Estatus")).ToString.ToUpper = "REVOCADO" Then
                                Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Maroon
                                Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                            End If
                        End If
                    End If
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = Color.White
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = Color.DarkBlue
                End If

                'Se cambia color si es FACTURABLE o GARANTIA
                If Trim(DOCTOS("TipoServicio")).ToString.ToUpper = "FACTURABLE" Then
                    ' Marks both the service-type and service cells green for billable work or
                    ' salmon for warranty work. Other service types are left uncoloured.
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoServicio").Style.BackColor = Color.LightGreen
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColServicio").Style.BackColor = Color.LightGreen
                Else
                    If Trim(DOCTOS("TipoServicio")).ToString.ToUpper = "GARANTIA" Then
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoServicio").Style.BackColor = Color.LightSalmon
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColServicio").Style.BackColor = Color.LightSalmon
                    End If
                End If

                'Se cambia color segun Tipo de Entrega
                If DOCTOS("iTipoentrega") = 1 Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColEntrega").Style.BackColor = Color.SkyBlue
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColEntrega").Style.ForeColor = Color.LemonChiffon
                Else
                    If DOCTOS("iTipoentrega") = 2 Then
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColEntrega").Style.BackColor = Color.IndianRed
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColEntrega").Style.ForeColor = Color.LemonChiffon
                    End If
                End If

                'Si es Interempresa, se Tacha
                If DOCTOS("iCliente") = True Then
                    ' Strikes through the delivery cell, keeping the form's font family and size.
                    Grid.Rows(Grid.Rows.Count - 1).Cells(4).Style.Font = New Drawing.Font(Me.Font.Name, Me.Font.Size, FontStyle.Strikeout)
                End If

                'Estado SAT es lo que regresa del portal del SAT
                If UCase(Trim(DOCTOS("EstadoSAT"))) = "VIGENTE" Then
                    ' A blank SAT state leaves the cell unstyled. "VIGENTE" gets green text, and
                    ' any other non-blank state gets maroon text.
                    Grid.Rows(Grid.Rows.Count - 1).Cells("Col_SAT_Estado").Style.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).Cells("Col_SAT_Estado").Style.ForeColor = Color.DarkGreen
                ElseIf Len(Trim(DOCTOS("EstadoSAT"))) > 0 Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("Col_SAT_Estado").Style.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).Cells("Col_SAT_Estado").Style.ForeColor = Color.Maroon
                End If

                ' Only a non-blank cancellation status is coloured: green for "CANCELABLE", red
                ' tones for any other value.
                If Len(Trim(DOCTOS("StatusCanc"))) > 0 Then
                    If Trim(UCase(DOCTOS("StatusCanc"))) = "CANCELABLE" Then
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoCanc").Style.BackColor = Color.LightGreen
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoCanc").Style.ForeColor = Color.DarkBlue
                    Else
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoCanc").Style.BackColor = Color.LightSalmon
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoCanc").Style.ForeColor = Color.DarkRed
                    End If
                End If

                ContRegistro = ContRegistro + 1

                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
            Loop
        End If

        Cursor = Cursors.Default
        ' ContRegistro counts only the rows added, so the caption shows 0 when nothing matched.
        Text = My.Application.Info.ProductName & " (" & ContRegistro & ") Documentos Encontrados "

        DOCTOS.Close()
        DOCTOS = Nothing
        Exit Sub
' The error path reaches this label with the reader still open or never assigned, hence the
' Nothing check before Close.
L0:
        Cursor = Cursors.Default
        If DOCTOS IsNot Nothing Then DOCTOS.Close()
        DOCTOS = Nothing
        MsgBox(Err.Description, vbCritical + vbOKOnly, "Error ( RellenaGrid )")

    End Sub

    ''' <summary>
    ''' Asks for confirmation, then hands the whole Grid to Exporta_a_Excel, showing a wait cursor
    ''' during the export.
    ''' </summary>
    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", vbQuestion + vbYesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Grid)
            Cursor = Cursors.Default
        End If
    End Sub


    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Puts the form into new-document mode. Actions are switched off before options and controls
    ''' are switched on. Then the header, item fields and tabs are reset, and the related-CFDI and
    ''' applied-payment tables are emptied. The previous balance and applied amount start at "0".
    ''' </summary>
    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        AccionPedidoVenta = eTipoAccionVta.NuevaVenta
        'Desactiva todos los botones de acciones posibles.
        DesActivaAcciones()
        ActivaOpciones()

        ActivaControles()
        Reset()
        resetArticulo()
        ResetTABS()

        ' Unbinding listCfdiRelacionados after clearing dtRelCfdi makes sure the list shows no
        ' rows left over from an earlier document.
        dtRelCfdi.Rows.Clear()
        dtAplicaciones.Rows.Clear()
        Me.listCfdiRelacionados.DataSource = Nothing
        txtSaldoAnt.Text = "0"
        txtMontoAplicado.Text = "0"

        DpFecha.Focus()

        Me.Text = My.Application.Info.ProductName & " ( Nuevo DOCUMENTO )"

    End Sub

    ''' <summary>
    ''' Opens the grid's current document for editing. It must be in CAPTURA status and not yet
    ''' authorised by the client.
    ''' </summary>
    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        ' An empty grid is rejected before CurrentCell is read.
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbInformation + vbOKOnly, "Celda Invalida")
            Exit Sub
        End If
        AccionPedidoVenta = eTipoAccionVta.ModificaVenta
        Reset()
        resetArticulo()

        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString
        ' Of the array that DameEstatusPedidoVenta returns, only item 1 (status) and item 3
        ' (authorisation flag, "1" when set) are used here.
        Dim estatusPedidoResult() As String = DameEstatusPedidoVenta(PedidoVenta)
        EstatusPedidoVenta = estatusPedidoResult(1)

        Dim entregado As String = estatusPedidoResult(3).ToString.Trim

        'Validar estatus del pedido, sólo se puede modificar si está en captura.
        If UCase(Trim(EstatusPedidoVenta)) <> "CAPTURA" Then
            MsgBox("El Documento Seleccionado : " & Trim(PedidoVenta) & " No Presenta un Estatus de Captura, no es Posible Modificarlo", vbCritical + vbOKOnly, "Estatus Incorrecto")
            Exit Sub
        End If

        If entregado.ToString.Trim = "1" Then
            MsgBox("El Documento Seleccionado : " & Trim(PedidoVenta) & " ya fue autorizado por el Cliente, no es Posible Modificarlo", vbCritical + vbOKOnly, "Estatus Incorrecto")
            Exit Sub
        End If

        ' Controls are switched on only after TraerDatosPedidoVenta reports that it found the
        ' document. When it returns False, the form keeps its reset state and shows a not-found
        ' message.
        If TraerDatosPedidoVenta(PedidoVenta) = True Then

            'Activar Controles
            DesActivaAcciones()
            ActivaOpciones()
            ActivaControles()

            ResetTABS()

            Me.Text = My.Application.Info.ProductName & " ( Modificar Documento )"
            'Se asigna Modo edicion
            txtCantidad.Enabled = True
            ' Keeps the loaded client in the global Glb_IdCliente once the document's data has
            ' filled TxtCliente.
            Glb_IdCliente = TxtCliente.Text
        Else
            MsgBox("El Documento Seleccionado No Se Localizo, Refresca Datos e Intenta de Nuevo", vbCritical + vbOKOnly, "DOCUMENTO no Localizado")
        End If

    End Sub

    ''' <summary>
    ''' Opens the grid's current document read-only. Unlike editing, it runs no status checks and
    ''' calls no Reset before loading.
    ''' </summary>
    Private Sub cmdConsultar_Click(sender As Object, e As EventArgs) Handles cmdConsultar.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbInformation + vbOKOnly, "Celda Invalida")
            Exit Sub
        End If

        AccionPedidoVenta = eTipoAccionVta.ConsultaVenta
        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString
        If TraerDatosPedidoVenta(PedidoVenta) = True Then

            'Activar Controles
            DesActivaControles()
            ActivaOpciones()
            DesActivaAcciones()

            ResetTABS()

            Me.Text = My.Application.Info.ProductName & " ( Consultando DOCUMENTO )"
        Else
            MsgBox("El DOCUMENTO Seleccionado no se localizo, refresca los datos e intenta de nuevo", vbCritical + vbOKOnly, "DOCUMENTO no Localizado")
        End If
    End Sub

#End Region


End Class
