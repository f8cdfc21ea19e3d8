' Fills the consultation grid from a stored procedure driven by the filter controls, colors each
' row by document type and status, exports the grid to Excel, and switches the form between new,
' modify and consult modes. The mode goes into AccionPedidoVenta (1 new, 2 modify, 3 consult), and
' the selected document number goes into PedidoVenta, which TraerDatosPedidoVenta and the rest of
' the form read. Modify and consult both take the document from the ColVenta cell of the grid's
' current row, so they only work once RellenaGrid has loaded rows.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO.Stream
Imports System.IO.MemoryStream
Imports System.Drawing
Imports System.Math
Imports System.Security.Cryptography
Imports System.Web.HttpUtility
Imports System.Net.Mime.MediaTypeNames
Imports System.Net.Mail
Imports torreVio.NetVariables

Partial Public Class frmRemisiones
    Inherits System.Windows.Forms.Form

    Public Sub RellenaGrid()
        ' Any runtime error jumps to Err_Execute. Rows already added stay in the grid, and the
        ' title is not updated.
        On Error GoTo Err_Execute

        Dim Glb_Sucursal As String = ""
        Dim Glb_CveTipoDocto As String = ""
        Dim Glb_Estatus As String = ""
        Dim Glb_Vendedor As String = ""
        Dim Glb_Moneda As String
        Dim Glb_Cliente As String = ""
        Dim Glb_CveCredito As String = ""
        Dim Glb_CveFPago As String = ""
        Dim Glb_Cotizacion As String = ""
        Dim Glb_TipoServicio As String = ""
        Dim FechaIni As String = ""
        Dim FechaFin As String = ""
        Dim FacturasPendTimbrar As Integer = 0
        Dim Fact_Sin_Acuse As Integer = 0

        If Trim(UCase(CboSucursalConsulta.Text)) = "TODOS" Or Trim(UCase(CboSucursalConsulta.Text)) = "TODAS" Or Trim(UCase(CboSucursalConsulta.Text)) = "0" Then
            Glb_Sucursal = ""
        Else
            Glb_Sucursal = CboSucursalConsulta.Text
        End If

        If cboTipoDoctoConsulta.Text <> "TODOS" Then
            Glb_CveTipoDocto = cboTipoDoctoConsulta.Text
        Else
            Glb_CveTipoDocto = ""
        End If

        If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
            Glb_Estatus = Trim(CboEstatusConsulta.Text)
        End If

        ' Salesperson and payment form send the combo's SelectedValue, not its visible text.
        ' Credit type, document type and service type send the text.
        If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
            Glb_Vendedor = CboVendedorConsulta.SelectedValue.ToString.Trim
        Else
            Glb_Vendedor = ""
        End If

        Glb_Moneda = UCase(Trim(cboMonedaConsulta.SelectedValue))

        If Len(Trim(TxtClienteConsulta.Text)) = 0 Then
            Glb_Cliente = ""
        Else
            Glb_Cliente = TxtClienteConsulta.Text
        End If

        If CboTipoCreditoConsulta.Text.Trim.ToUpper <> "TODOS" Then
            Glb_CveCredito = Trim(CboTipoCreditoConsulta.Text)
        Else
            Glb_CveCredito = ""
        End If

        If cboFormaPagoConsulta.Text.Trim.ToUpper <> "TODOS" Then
            Glb_CveFPago = Trim(cboFormaPagoConsulta.SelectedValue)
        Else
            Glb_CveFPago = ""
        End If

        If txtCotizacion.Text.Trim.Length > 0 Then
            Glb_Cotizacion = txtCotizacion.Text.Trim
        Else
            Glb_Cotizacion = ""
        End If

        If Len(Trim(CboTipoServicio.Text)) > 0 And Trim(CboTipoServicio.Text) <> "TODOS" Then
            Glb_TipoServicio = CboTipoServicio.Text
        Else
            Glb_TipoServicio = ""
        End If

        ' The start date is padded to midnight and the end date to 23:59:59, so picking the same
        ' day in both pickers covers that whole day.
        FechaIni = Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00"
        FechaFin = Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59"

        ' The two checkboxes exclude each other here. If "pending stamping" is checked, the
        ' without-acknowledgement flag stays 0 even when its box is also checked.
        If chkFactPendTimbrar.Checked = True Then
            FacturasPendTimbrar = 1
        Else
            If chk_Fact_SinAcuse.Checked = True Then
                Fact_Sin_Acuse = 1
            End If
        End If

        ' Position matters: the procedure receives these 14 values in this order, plus a trailing
        ' Nothing as the fifteenth element. Both flags are sent as "0" or "1".
        Dim parametros() As String = {Glb_Sucursal, Glb_CveTipoDocto, Glb_Estatus, Glb_Vendedor, Glb_Moneda, Glb_Cliente, Glb_CveCredito, Glb_CveFPago, Glb_Cotizacion, Glb_TipoServicio, FechaIni, FechaFin, CStr(FacturasPendTimbrar), CStr(Fact_Sin_Acuse), Nothing}

        Dim dr As SqlDataReader
        Dim Registros As Integer = 0

        ' The bar shows 50% while the query runs. Inside the loop it is reset to the row count.
        Barra.Value = 0
        Barra.Maximum = 100
        Barra.Value = 50

        dr = Conexiones.CLI_SP_MostrarDoctosRemisiones(parametros)
        Registros = 0
        Me.Cursor = Cursors.WaitCursor
        ' The grid is cleared only after the reader comes back, so the old rows stay visible while
        ' the query runs.
        Grid.Rows.Clear()
        Dim StatusFact As String = ""
        Dim Cfdi_uuid As String = ""
        Dim cfdi_canc_acuse As String = ""
        Dim TipoEntrega As String = ""
        If dr.HasRows Then
            Do While dr.Read
                Barra.Value = Registros

                ' Action column. FACTURA and REMISION rows show the database's Accion. COTIZACION
                ' always shows "Generar Pedido". PEDIDO_VTA and PREFACTURA show "Colocar Pedido"
                ' in CAPTURA, "Generar Remision" in COLOCADO, and nothing otherwise. Any other
                ' type shows nothing.
                StatusFact = Trim(dr("Accion"))
                If Trim(dr("CveTipoDocto")) = "FACTURA" Then
                    Cfdi_uuid = Trim(dr("cfdi_uuid"))
                    cfdi_canc_acuse = Trim(dr("cfdi_canc_acuse"))
                Else
                    If Trim(dr("CveTipoDocto")) = "COTIZACION" Then
                        StatusFact = "Generar Pedido"
                    Else
                        If Trim(dr("CveTipoDocto")) = "PEDIDO_VTA" Or (Trim(dr("CveTipoDocto")) = "PREFACTURA") Then
                            If Trim(dr("Estatus")).ToUpper = "CAPTURA" Then
                                StatusFact = "Colocar Pedido"
                            ElseIf Trim(dr("Estatus")).ToUpper = "COLOCADO" Then
                                StatusFact = "Generar Remision"
                            Else
                                StatusFact = ""
                            End If
                        Else
                            If Trim(dr("CveTipoDocto")) = "REMISION" Then
                                StatusFact = Trim(dr("Accion"))
                            Else
                                StatusFact = ""
                            End If
                        End If
                    End If

                    ' Only FACTURA rows carry a CFDI UUID and a cancellation acknowledgement.
                    ' Every other type shows blanks in those two columns.
                    Cfdi_uuid = ""
                    cfdi_canc_acuse = ""
                End If

                ' Delivery type code 1 shows CLIENTE and 2 shows REPARTO. Any other value shows
                ' dashes.
                If (dr("iTipoentrega") = 1) Then
                    TipoEntrega = "CLIENTE"
                Else
                    If (dr("iTipoentrega") = 2) Then
                        TipoEntrega = "REPARTO"
                    Else
                        TipoEntrega = "------"
                    End If

                End If

                ' The 36 values fill the grid columns by position, so adding or moving a column
                ' means changing this array in the same order. Amounts are shown with two decimals
                ' and dates in day/month/year form.
                Grid.Rows.Add(New Object() {Trim(StatusFact), Trim(dr("CveTipoDocto")),
                                            Trim(dr("Sol. Autorizacion")),
                                            Trim(dr("id_sucursal")),
                                             TipoEntrega,
                                            Trim(dr("TipoServicio")), Trim(dr("MovimientoTaller")),
                                            Trim(dr("Caso")), Trim(dr("movimiento")),
                                            Trim(Cfdi_uuid), Trim(dr("Estatus")),
                                            UCase(Trim(dr("EstadoSAT"))),
                                            Trim(dr("StatusCanc")),
                                            Trim(cfdi_canc_acuse),
                                            Format(dr("Fecha"), "dd/MM/yyyy"),
                                            Trim(dr("Cotizacion")),
                                            Trim(dr("Poliza")),
                                            Trim(dr("CPoliza")),
                                            Trim(dr("Id_Cliente")),
                                            Trim(dr("NombreCliente")),
                                            Trim(dr("Concepto")),
                                            Trim(dr("Renglones")),
                                            FormatNumber(dr("cantidad"), 2),
                                            FormatNumber(dr("SubTotal"), 2),
                                            FormatNumber(dr("impuestoart"), 2),
                                            FormatNumber(dr("descuentoart"), 2),
                                            FormatNumber(dr("neto"), 2),
                                            Trim(dr("Moneda")),
                                            Trim(dr("Tcambio")),
                                            Trim(dr("TipoCredito")),
                                            Format(dr("Fum"), "dd/MM/yyyy HH:mm:ss"),
                                            Trim(dr("id_Usuario")),
                                            Trim(dr("RFC")),
                                            Trim(dr("c_ClaveCancelacion")),
                                            Trim(dr("MotivoCancelacion")),
                                            Trim(dr("UUID_RelCANC"))})

                ' Each styling block below works on the row just added (index Count - 1). Only
                ' PEDIDO_VTA gets this coloring. PREFACTURA rows keep the default style even
                ' though they share its action logic.
                If Trim(dr("CveTipoDocto")).ToString.ToUpper = "PEDIDO_VTA" Then
                    If Trim(dr("Estatus")).ToString.ToUpper = "COLOCADO" Then
                        Grid.Rows.Item(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Azure
                        Grid.Rows.Item(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                    ElseIf Trim(dr("Estatus")).ToString.ToUpper = "CANCELADO" Then
                        Grid.Rows.Item(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Silver
                        Grid.Rows.Item(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Maroon
                    Else
                        Grid.Rows.Item(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Silver
                        Grid.Rows.Item(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                    End If
                    Grid.Rows.Item(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = Color.CornflowerBlue
                    Grid.Rows.Item(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = Color.White

                End If
                ' Quotations get the same dark blue on light gray for the whole row and for the
                ' type cell, so the type cell does not stand out.
                If Trim(dr("CveTipoDocto")).ToString.ToUpper = "COTIZACION" Then
                    Grid.Rows.Item(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.WhiteSmoke
                    Grid.Rows.Item(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkBlue


                    Grid.Rows.Item(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = Color.WhiteSmoke
                    Grid.Rows.Item(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = Color.DarkBlue
                End If
                ' For remisiones, the status "ACTUALIZAD" is matched exactly as written. Statuses
                ' not listed here keep the default row colors, but the type cell still turns
                ' yellow.
                If Trim(dr("CveTipoDocto")).ToString.ToUpper = "REMISION" Then
                    If Trim(dr("Estatus")).ToString.ToUpper = "ACTUALIZAD" Then
                        Grid.Rows.Item(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                        Grid.Rows.Item(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                    ElseIf Trim(dr("Estatus")).ToString.ToUpper = "NORMAL" Then
                        Grid.Rows.Item(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                        Grid.Rows.Item(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                    ElseIf Trim(dr("Estatus")).ToString.ToUpper = "REVOCADO" Then
                        Grid.Rows.Item(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Maroon
                        Grid.Rows.Item(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                    End If
                    Grid.Rows.Item(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = Color.Yellow
                    Grid.Rows.Item(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = Color.DarkBlue
                End If

                ' Both the service type cell and the ColServicio cell share one color: green for
                ' FACTURABLE and salmon for GARANTIA. Other values stay uncolored.
                If Trim(dr("TipoServicio")).ToString.ToUpper = "FACTURABLE" Then
                    Grid.Rows.Item(Grid.Rows.Count - 1).Cells("ColTipoServicio").Style.BackColor = Color.LightGreen
                    Grid.Rows.Item(Grid.Rows.Count - 1).Cells("ColServicio").Style.BackColor = Color.LightGreen
                ElseIf Trim(dr("TipoServicio")).ToString.ToUpper = "GARANTIA" Then
                    Grid.Rows.Item(Grid.Rows.Count - 1).Cells("ColTipoServicio").Style.BackColor = Color.LightSalmon
                    Grid.Rows.Item(Grid.Rows.Count - 1).Cells("ColServicio").Style.BackColor = Color.LightSalmon
                End If

                ' The delivery cell gets a color only for codes 1 and 2. The dashed value keeps
                ' the default style.
                If (dr("iTipoentrega") = 1) Then
                    Grid.Rows.Item(Grid.Rows.Count - 1).Cells("ColEntrega").Style.BackColor = Color.SkyBlue
                    Grid.Rows.Item(Grid.Rows.Count - 1).Cells("ColEntrega").Style.ForeColor = Color.LemonChiffon
                Else
                    If (dr("iTipoentrega") = 2) Then
                        Grid.Rows.Item(Grid.Rows.Count - 1).Cells("ColEntrega").Style.BackColor = Color.IndianRed
                        Grid.Rows.Item(Grid.Rows.Count - 1).Cells("ColEntrega").Style.ForeColor = Color.LemonChiffon
                    End If
                End If

                ' Cell index 4 is the fifth value added above, the delivery type. Its text is
                ' struck out when the iCliente flag is true.
                If (dr("iCliente") = True) Then
                    Grid.Rows.Item(Grid.Rows.Count - 1).Cells(4).Style.Font = New Font(Me.Font.Name, Me.Font.Size, FontStyle.Strikeout)
                End If

                ' VIGENTE shows in dark green and every other non-empty state in maroon, both on
                ' light yellow.
                If UCase(Trim(dr("EstadoSAT"))) = "VIGENTE" Then
                    Grid.Rows.Item(Grid.Rows.Count - 1).Cells("Col_SAT_Estado").Style.BackColor = Color.LightYellow
                    Grid.Rows.Item(Grid.Rows.Count - 1).Cells("Col_SAT_Estado").Style.ForeColor = Color.DarkGreen
                Else
                    ' Any other non-empty SAT status is colored; an empty one keeps the default
                    ' style.
                    If Len(Trim(dr("EstadoSAT"))) > 0 Then

                        Grid.Rows.Item(Grid.Rows.Count - 1).Cells("Col_SAT_Estado").Style.BackColor = Color.LightYellow
                        Grid.Rows.Item(Grid.Rows.Count - 1).Cells("Col_SAT_Estado").Style.ForeColor = Color.Maroon

                    End If

                End If

                ' A CANCELABLE cancellation status is shown in green, and any other non-empty
                ' value in salmon with dark red text. An empty value leaves the cell unstyled.
                If Len(Trim(dr("StatusCanc"))) > 0 Then
                    If Trim(UCase(dr("StatusCanc"))) = "CANCELABLE" Then
                        Grid.Rows.Item(Grid.Rows.Count - 1).Cells("ColTipoCanc").Style.BackColor = Color.LightGreen
                        Grid.Rows.Item(Grid.Rows.Count - 1).Cells("ColTipoCanc").Style.ForeColor = Color.DarkBlue

                    Else
                        Grid.Rows.Item(Grid.Rows.Count - 1).Cells("ColTipoCanc").Style.BackColor = Color.LightSalmon
                        Grid.Rows.Item(Grid.Rows.Count - 1).Cells("ColTipoCanc").Style.ForeColor = Color.DarkRed

                    End If
                End If


                ' Maximum is set to one above the current value each time, so the bar stays almost
                ' full and grows with the row count. After the first row, Value is 0 and then
                ' Maximum 1 and Value 1. After the second row, Value is 1 and then Maximum 2 and
                ' Value 2.
                Registros = Registros + 1
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
            Loop

        End If
        Me.Cursor = Cursors.Default
        ' The form title reports how many rows were loaded, including 0 when the reader had no
        ' rows.
        Me.Text = My.Application.Info.ProductName + " (" & Registros & ") " + "Documentos Encontrados "
        dr.Close()
        dr = Nothing
        Exit Sub
' The cursor is restored and the reader is closed only if it was opened and is still open. The
' error text is then shown under this method's name.
Err_Execute:
        Me.Cursor = Cursors.Default
        If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        dr = Nothing
        MsgBox(Err.Description, vbOKOnly, "Error ( RellenaGrid )")
    End Sub

    ''' <summary>
    ''' Asks for confirmation first, then passes the grid with only the rows currently loaded to the
    ''' shared export routine.
    ''' </summary>
    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click

        Dim Resp As Integer
        Resp = MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", vbYesNo + vbQuestion, "Exportar a Excel")
        If Resp = vbYes Then
            Me.Cursor = Cursors.WaitCursor
            Conexiones.Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        Else
            Exit Sub
        End If

    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' New mode (1): clears the header, the article entry and the tabs, and empties the
    ''' related-CFDI and applications tables. It also unbinds the related list and zeroes the
    ''' previous balance and applied amount before focusing the date.
    ''' </summary>
    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        AccionPedidoVenta = 1
        DesActivaAcciones()
        ActivaOpciones()
        ActivaControles()
        Reset()
        resetArticulo()
        ResetTABS()

        dtRelCfdi.Rows.Clear()
        dtAplicaciones.Rows.Clear()
        Me.listCfdiRelacionados.DataSource = Nothing
        txtSaldoAnt.Text = "0"
        txtMontoAplicado.Text = "0"
        Me.DpFecha.Focus()

        Me.Text = My.Application.Info.ProductName & " ( Nuevo DOCUMENTO )"
    End Sub

    ''' <summary>
    ''' Modify mode (2). The document's status is read fresh from the database rather than from the
    ''' grid. Editing goes ahead only if that status is CAPTURA and the client flag is not "1".
    ''' </summary>
    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbOKOnly + vbInformation + vbOKOnly, "Celda Invalida")
            Exit Sub
        End If
        AccionPedidoVenta = 2
        ' The fields are reset before the status checks, so a rejected document still leaves the
        ' form's entry fields cleared.
        Reset()
        resetArticulo()
        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString
        ' VERIFICAR EL ESTATUS DEL DOCUMENTO PARA PODER MODIFICARLO
        Dim Datos() As String
        ' The returned array is read by position: index 1 is the document status and index 3 is
        ' the client authorization flag.
        Datos = Conexiones.DameEstatusPedidoVenta(PedidoVenta)
        EstatusPedidoVenta = Datos(1)
        Dim EstatusCliente As String = Datos(3).ToString.Trim
        If Not UCase(Trim(EstatusPedidoVenta)) = "CAPTURA" Then
            MsgBox("El Documento Seleccionado : " & Trim(PedidoVenta) & " No Presenta un Estatus de Captura, no es Posible Modificarlo", vbCritical + vbOKOnly, "Estatus Incorrecto")
            Exit Sub
        End If

        If EstatusCliente.ToString.Trim = "1" Then ' 1 autorizado
            MsgBox("El Documento Seleccionado : " & Trim(PedidoVenta) & " ya fue autorizado por el Cliente, no es Posible Modificarlo", vbCritical + vbOKOnly, "Estatus Incorrecto")
            Exit Sub
        End If

        ' TraerDatosPedidoVenta loads the document into the form and reports whether it was found.
        ' The controls are enabled only on success. Glb_IdCliente is taken from TxtCliente after
        ' loading, so it holds the loaded document's client.
        If TraerDatosPedidoVenta(PedidoVenta) Then
            DesActivaAcciones()
            ActivaOpciones()
            ActivaControles()
            ResetTABS()
            Me.Text = My.Application.Info.ProductName & " ( Modificar Documento )"
            txtCantidad.Enabled = True
            Glb_IdCliente = TxtCliente.Text
        Else
            MsgBox("El Documento Seleccionado No Se Localizo, Refresca Datos e Intenta de Nuevo", vbOKOnly + vbCritical, "DOCUMENTO no Localizado")
        End If

    End Sub

    ''' <summary>
    ''' Consult mode (3) does no status check, so any document type or status can be opened. It
    ''' loads the same way as modify but disables the entry controls.
    ''' </summary>
    Private Sub cmdConsultar_Click(sender As Object, e As EventArgs) Handles cmdConsultar.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbOKOnly + vbInformation + vbOKOnly, "Celda Invalida")
            Exit Sub
        End If
        AccionPedidoVenta = 3
        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString
        If TraerDatosPedidoVenta(PedidoVenta) Then
            DesActivaControles()
            ActivaOpciones()
            DesActivaAcciones()
            ResetTABS()
            Me.Text = My.Application.Info.ProductName & " ( Consultando DOCUMENTO )"
        Else
            MsgBox("El DOCUMENTO Seleccionado no se localizo, refresca los datos e intenta de nuevo", vbCritical + vbOKOnly, "DOCUMENTO no Localizado")
        End If
    End Sub

End Class
