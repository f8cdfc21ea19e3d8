' Fills the inter-company billing form's document grid from a filtered stored-procedure query, and
' handles the toolbar buttons for Excel export, exit, new, modify and consult. RellenaGrid turns
' the filter controls into a positional string array and passes it to
' CLI_SP_MostrarDoctosFacturacion. It then writes one grid row per reader record, working out an
' action label, a delivery label and colours for each row. Modify and consult read the ColVenta
' value of the current grid row into the shared PedidoVenta field and load that document with
' TraerDatosPedidoVenta. Modify first checks the document's status through DameEstatusPedidoVenta.
' Both buttons work only after the grid has been filled and a cell is current, and each sets
' AccionPedidoVenta to record which mode the form is in.
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports Conexiones
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Drawing
Imports eMet
Imports eMetFacturaEdocfy
Imports eMetFactura_contpaq
Imports xipuca
Imports ThoughtWorks.QRCode

#If CONFIG = "Debug" Then
Imports eMetFacturaV33.Configuracion_Reportes_Logo_msgbox
#Else
Imports eMetFacturaV4.Configuracion_Reportes_Logo_msgbox
#End If
Imports System.Web
Imports Newtonsoft.Json
Imports eMetFacturaV4.modFacturacionElectronica
Imports Microsoft.Extensions.Logging.Abstractions

Partial Public Class frmFacturacionInterCias
    Inherits System.Windows.Forms.Form

    Public Sub RellenaGrid()
        ' Any runtime error in the body jumps to salida, which restores the cursor, closes the
        ' reader if one was opened and shows the error text.
        On Error GoTo salida
        Dim Sucursal, TipoDocto, EstatusPedido, Vendedor, Moneda, Cliente, TipoCredito, FormaPago, Cotizacion, TipoServicio, StrFI, StrFF As String
        Dim SoloPendientesTimbrar As Integer = 0
        Dim SoloSinAcuse As Integer = 0
        Sucursal = ""
        TipoDocto = ""
        EstatusPedido = ""
        Vendedor = ""
        Cliente = ""
        TipoCredito = ""
        FormaPago = ""
        Cotizacion = ""
        TipoServicio = ""
        StrFI = ""
        StrFF = ""
        If Trim(UCase(CboSucursalConsulta.Text)) = "TODOS" Or Trim(UCase(CboSucursalConsulta.Text)) = "TODAS" Or Trim(UCase(CboSucursalConsulta.Text)) = "0" Then
            Sucursal = ""
        Else
            Sucursal = CboSucursalConsulta.Text
        End If
        If cboTipoDoctoConsulta.Text <> "TODOS" Then
            TipoDocto = cboTipoDoctoConsulta.Text
        Else
            TipoDocto = ""
        End If
        If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
            EstatusPedido = Trim(CboEstatusConsulta.Text)
        End If
        If CboVendedorConsulta.Text.Trim().ToUpper <> "TODOS" Then
            Vendedor = CboVendedorConsulta.SelectedValue.ToString.Trim()
        Else
            Vendedor = ""
        End If
        Moneda = UCase(Trim(cboMonedaConsulta.SelectedValue))
        If (Len(Trim(TxtClienteConsulta.Text)) = 0) Then
            Cliente = ""
        Else
            Cliente = TxtClienteConsulta.Text
        End If
        If CboTipoCreditoConsulta.Text.Trim().ToUpper <> "TODOS" Then
            TipoCredito = Trim(CboTipoCreditoConsulta.Text)
        Else
            TipoCredito = ""
        End If
        If cboFormaPagoConsulta.Text.Trim().ToUpper <> "TODOS" Then
            FormaPago = Trim(cboFormaPagoConsulta.SelectedValue)
        Else
            FormaPago = ""
        End If
        If txtCotizacion.Text.Trim().Length > 0 Then
            Cotizacion = txtCotizacion.Text.Trim()
        Else
            Cotizacion = ""
        End If

        If Len(Trim(CboTipoServicio.Text)) > 0 And Trim(CboTipoServicio.Text) <> "TODOS" Then
            TipoServicio = CboTipoServicio.Text
        Else
            TipoServicio = ""
        End If

        ' The start date is fixed to the beginning of its day and the end date to the last second
        ' of its day, so choosing the same day for both covers that whole day.
        StrFI = Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00"
        StrFF = Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59"

        ' The pending-stamp checkbox wins. When it is checked, SoloSinAcuse stays 0 even if the
        ' no-acknowledgement box is also checked.
        If chkFactPendTimbrar.Checked = True Then
            SoloPendientesTimbrar = 1
        Else
            If chk_Fact_SinAcuse.Checked Then
                SoloSinAcuse = 1
            End If
        End If
        ' The array is positional. The two integer flags become the strings "0" or "1" through
        ' implicit conversion, and the fifteenth element is Nothing.
        Dim Param() As String = {Sucursal, TipoDocto, EstatusPedido, Vendedor, Moneda, Cliente, TipoCredito, FormaPago, Cotizacion, TipoServicio, StrFI, StrFF, SoloPendientesTimbrar, SoloSinAcuse, Nothing}
        Dim r As SqlDataReader

        ' The progress bar is shown at half while the query runs, then driven by the row loop
        ' below.
        Barra.Value = 0
        Barra.Maximum = 100
        Barra.Value = 50

        r = CLI_SP_MostrarDoctosFacturacion(Param)
        Dim contador As Integer = 0

        Me.Cursor = Cursors.WaitCursor
        Grid.Rows.Clear()
        Dim Status As String = ""
        Dim cfdiUUID As String = ""
        Dim cfdiCanceladoAcuse As String = ""
        Dim Entrega As String = ""
        ' Status, cfdiUUID and cfdiCanceladoAcuse are declared outside the loop, so every branch
        ' below sets them for each row to stop values carrying over from the previous record.
        If r.HasRows Then
            Do While (r.Read())
                Barra.Value = contador
                ' The Accion column is kept as the status only for FACTURA rows; every other
                ' document type replaces it below.
                Status = Trim(r.Item("Accion"))
                If Trim(r.Item("CveTipoDocto")) = "FACTURA" Then
                    cfdiUUID = Trim(r.Item("cfdi_uuid"))
                    cfdiCanceladoAcuse = Trim(r.Item("cfdi_canc_acuse"))
                Else
                    ' For non-invoices: COTIZACION gives "Generar Pedido"; PEDIDO_VTA or
                    ' PREFACTURA in CAPTURA gives "Colocar Pedido"; in COLOCADO or BACKORDER it
                    ' gives "Generar Factura"; anything else gives an empty status.
                    If Trim(r.Item("CveTipoDocto")) = "COTIZACION" Then
                        Status = "Generar Pedido"
                    Else
                        If (Trim(r.Item("CveTipoDocto")) = "PEDIDO_VTA" Or
                            Trim(r.Item("CveTipoDocto")) = "PREFACTURA") Then
                            If Trim(r.Item("Estatus")).ToUpper = "CAPTURA" Then
                                Status = "Colocar Pedido"
                            ElseIf Trim(r.Item("Estatus")).ToUpper = "COLOCADO" Or Trim(r.Item("Estatus")).ToUpper = "BACKORDER" Then
                                Status = "Generar Factura"
                            Else
                                Status = ""
                            End If
                        Else
                            Status = ""
                        End If
                    End If
                    ' Non-invoice rows show no UUID or cancellation acknowledgement.
                    cfdiUUID = ""
                    cfdiCanceladoAcuse = ""
                End If
                ' A delivery code of 1 means CLIENTE and 2 means REPARTO; any other code shows as
                ' dashes.
                If r.Item("iTipoentrega") = 1 Then
                    Entrega = "CLIENTE"
                ElseIf r.Item("iTipoentrega") = 2 Then
                    Entrega = "REPARTO"
                Else
                    Entrega = "------"
                End If

                ' The values are added by position, so their order must follow the grid's column
                ' order: 36 cells, with Entrega at index 4. Amounts get two decimals, e.g. 1234.5
                ' becomes 1,234.50 where the locale groups thousands with commas.
                Grid.Rows.Add(Trim(Status),
                              Trim(r.Item("CveTipoDocto")),
                              Trim(r.Item("Sol. Autorizacion")),
                              Trim(r.Item("id_sucursal")),
                              Entrega,
                              Trim(r.Item("TipoServicio")),
                              Trim(r.Item("MovimientoTaller")),
                              Trim(r.Item("Caso")),
                              Trim(r.Item("movimiento")),
                              Trim(cfdiUUID),
                              Trim(r.Item("Estatus")),
                              UCase(Trim(r.Item("EstadoSAT"))),
                              Trim(r.Item("StatusCanc")),
                              Trim(cfdiCanceladoAcuse),
                              Format(r.Item("Fecha"), "dd/MM/yyyy"),
                              Trim(r.Item("Cotizacion")),
                              Trim(r.Item("Poliza")),
                              Trim(r.Item("CPoliza")),
                              Trim(r.Item("Id_Cliente")),
                              Trim(r.Item("NombreCliente")),
                              Trim(r.Item("Concepto")),
                              Trim(r.Item("Renglones")),
                              FormatNumber(r.Item("cantidad"), 2),
                              FormatNumber(r.Item("SubTotal"), 2),
                              FormatNumber(r.Item("impuestoart"), 2),
                              FormatNumber(r.Item("descuentoart"), 2),
                              FormatNumber(r.Item("neto"), 2),
                              Trim(r.Item("Moneda")),
                              Trim(r.Item("Tcambio")),
                              Trim(r.Item("TipoCredito")),
                              Format(r.Item("Fum"), "dd/MM/yyyy HH:mm:ss"),
                              Trim(r.Item("id_Usuario")),
                              Trim(r.Item("RFC")),
                              Trim(r.Item("c_ClaveCancelacion")),
                              Trim(r.Item("MotivoCancelacion")),
                              Trim(r.Item("UUID_RelCANC")))
                '--> 02/07/2021, Pinta Renglones de acuerdo al Estatus del Pedido de Varia
                If Trim(r.Item("CveTipoDocto")).ToString.ToUpper = "PEDIDO_VTA" Then
                    ' The styling blocks below always target the row just added (Rows.Count - 1).
                    ' For sales orders, the row colour depends on status: COLOCADO azure,
                    ' BACKORDER thistle, CANCELADO silver with maroon text, any other status
                    ' silver.
                    If Trim(r.Item("Estatus")).ToString.ToUpper = "COLOCADO" Then
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Azure
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                    ElseIf Trim(r.Item("Estatus")).ToString.ToUpper = "BACKORDER" Then
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Thistle
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                    ElseIf Trim(r.Item("Estatus")).ToString.ToUpper = "CANCELADO" Then
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Silver  '--> Gris
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Maroon
                    Else
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Silver  '--> Gris
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                    End If
                    ' Set after the row default, so the document-type cell keeps its own blue
                    ' style over the row colour.
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = Color.CornflowerBlue
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = Color.White
                End If
                '--> 02/07/2021, Pinta Renglones de acuerdo al Estatus del Pedido de Varia
                If Trim(r.Item("CveTipoDocto")).ToString.ToUpper = "COTIZACION" Then
                    ' Quotation rows and their type cell share one white-smoke and dark-blue
                    ' style.
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.WhiteSmoke
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkBlue
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = Color.WhiteSmoke
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = Color.DarkBlue
                End If
                '--> 02/07/2021, Pinta Renglones de acuerdo al Estatus de la Factura
                If Trim(r.Item("CveTipoDocto")).ToString.ToUpper = "FACTURA" Then
                    ' For invoices, ACTUALIZAD and NORMAL get the same light-yellow row and
                    ' REVOCADO a maroon row; other statuses keep the grid's default row style.
                    If Trim(r.Item("Estatus")).ToString.ToUpper = "ACTUALIZAD" Then
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                    ElseIf Trim(r.Item("Estatus")).ToString.ToUpper = "NORMAL" Then
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                    ElseIf Trim(r.Item("Estatus")).ToString.ToUpper = "REVOCADO" Then
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Maroon
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                    End If
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = Color.White
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = Color.DarkBlue
                End If
                '--> 28/04/2021, Pinta Renglones de acuerdo al Tipo de Servicio (Facturable, Garantia) "Pedidos".
                If Trim(r.Item("TipoServicio")).ToString.ToUpper = "FACTURABLE" Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoServicio").Style.BackColor = Color.LightGreen
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColServicio").Style.BackColor = Color.LightGreen
                ElseIf Trim(r.Item("TipoServicio")).ToString.ToUpper = "GARANTIA" Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoServicio").Style.BackColor = Color.LightSalmon
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColServicio").Style.BackColor = Color.LightSalmon
                End If
                '--> 02/07/2021, Pinta Renglones de acuerdo al Tipo de ENTREGA de la Venta de Varia
                If (r.Item("iTipoentrega") = 1) Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColEntrega").Style.BackColor = Color.SkyBlue
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColEntrega").Style.ForeColor = Color.LemonChiffon
                ElseIf (r.Item("iTipoentrega") = 2) Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColEntrega").Style.BackColor = Color.IndianRed
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColEntrega").Style.ForeColor = Color.LemonChiffon
                End If
                ' When the iCliente flag is True, the Entrega cell (index 4) is struck out, using
                ' a new font built from the form's own font name and size.
                If (r.Item("iCliente") = True) Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells(4).Style.Font = New System.Drawing.Font(Me.Font.Name, Me.Font.Size, System.Drawing.FontStyle.Strikeout)
                End If
                '--> 26/07/2021, Agrega Columna que muestra el Estado que responde SAT
                If (UCase(Trim(r.Item("EstadoSAT"))) = "VIGENTE") Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("Col_SAT_Estado").Style.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).Cells("Col_SAT_Estado").Style.ForeColor = Color.DarkGreen
                ElseIf (Len(Trim(r.Item("EstadoSAT"))) > 0) Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("Col_SAT_Estado").Style.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).Cells("Col_SAT_Estado").Style.ForeColor = Color.Maroon
                End If

                '--> 18/08/2021, SAT Si el UUID es cancelable de manera Inmediata "Color VERDE", en caso de que se cancele solo con AUTORIZACION "Color Rojo
                If (Len(Trim(r.Item("StatusCanc"))) > 0) Then
                    If Trim(UCase(r.Item("StatusCanc"))) = "CANCELABLE" Then
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoCanc").Style.BackColor = Color.LightGreen
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoCanc").Style.ForeColor = Color.DarkBlue
                    Else
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoCanc").Style.BackColor = Color.LightSalmon
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoCanc").Style.ForeColor = Color.DarkRed
                    End If
                End If
                contador = contador + 1
                ' The maximum is raised to one above the current value before the value is
                ' incremented, so the value never exceeds the maximum. For example, after the
                ' first row contador is 1, Maximum becomes 1 and Value becomes 1.
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
            Loop
        End If
        Me.Cursor = Cursors.Default
        ' The window title shows the number of rows loaded, e.g. "(12) Documentos Encontrados".
        Me.Text = My.Application.Info.ProductName & " (" & contador & ") Documentos Encontrados "
        r.Close()
        r = Nothing
        Exit Sub
salida:
        Me.Cursor = Cursors.Default
        ' r may still be Nothing here if the error happened before the query returned a reader.
        If r IsNot Nothing Then r.Close()
        r = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
    End Sub

    ''' <summary>
    ''' Exports exactly what the grid currently shows, so the filters of the last RellenaGrid call
    ''' decide the content. Nothing happens unless the user answers Yes.
    ''' </summary>
    Private Sub BtnExporta_a_Excel_Click(sender As System.Object, e As System.EventArgs) Handles BtnExporta_a_Excel.Click
        If (MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Exportar a Excel") = MsgBoxResult.Yes) Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub CmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Puts the form into new-document mode: it clears the header, article entry, tabs,
    ''' related-CFDI and applications tables, and starts the previous balance and applied amount at
    ''' zero.
    ''' </summary>
    Private Sub cmdNuevo_Click(sender As System.Object, e As System.EventArgs) Handles cmdNuevo.Click
        AccionPedidoVenta = AccionesFacturasVta.Nueva

        DesActivaAcciones()
        ActivaOpciones()
        ActivaControles()
        Reset()
        resetArticulo()
        ResetTABS()
        dtRelCfdi.Rows.Clear()
        dtAplicaciones.Rows.Clear()
        listCfdiRelacionados.DataSource = Nothing
        txtSaldoAnt.Text = "0"
        txtMontoAplicado.Text = "0"
        DpFecha.Focus()
        Me.Text = My.Application.Info.ProductName & " ( Nuevo DOCUMENTO )"

    End Sub

    ''' <summary>
    ''' Only documents in CAPTURA status that are not authorized by the client can be edited. The
    ''' form is reset and the mode set to Modifica before those checks, so a rejected attempt still
    ''' leaves the form cleared.
    ''' </summary>
    Private Sub cmdModificar_Click(sender As System.Object, e As System.EventArgs) Handles cmdModificar.Click
        Dim data As String()
        ' This guard checks only that the grid has rows; the document taken is the one in the row
        ' of the current cell.
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        AccionPedidoVenta = AccionesFacturasVta.Modifica
        Reset()
        resetArticulo()
        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString

        ' From the returned array, index 1 is read as the status and index 3 as the
        ' client-authorization flag, where "1" blocks editing.
        data = DameEstatusPedidoVenta(PedidoVenta)
        EstatusPedidoVenta = data(1)
        Dim Sol_Autorizacion = data(3).ToString.Trim
        '--> se indica cual es el ESTATUS del Pedido Seleccionado para que la persona sepa cual es el que marca el SAE
        If UCase(Trim(EstatusPedidoVenta)) <> "CAPTURA" Then
            MsgBox("El Documento Seleccionado : " & Trim(PedidoVenta) & " No Presenta un Estatus de Captura, no es Posible Modificarlo", MsgBoxStyle.Critical, "Estatus Incorrecto")
            Exit Sub
        End If
        If Sol_Autorizacion.ToString.Trim = "1" Then
            MsgBox("El Documento Seleccionado : " & Trim(PedidoVenta) & " ya fue autorizado por el Cliente, no es Posible Modificarlo", MsgBoxStyle.Critical, "Estatus Incorrecto")
            Exit Sub
        End If

        ' Controls are enabled for editing only when the document loads. Glb_IdCliente is then
        ' taken from the client text box that TraerDatosPedidoVenta filled.
        If TraerDatosPedidoVenta(PedidoVenta) = True Then
            DesActivaAcciones()
            ActivaOpciones()
            ActivaControles()
            ResetTABS()
            Me.Text = My.Application.Info.ProductName & " ( Modificar Documento )"
            txtCantidad.Enabled = True
            Glb_IdCliente = TxtCliente.Text
        Else
            MsgBox("El Documento Seleccionado No Se Localizo, Refresca Datos e Intenta de Nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
        End If
    End Sub
    ''' <summary>
    ''' Opens the selected document read-only. Unlike modify, it applies no status or authorization
    ''' check and does not reset the form first.
    ''' </summary>
    Private Sub cmdConsultar_Click(sender As System.Object, e As System.EventArgs) Handles cmdConsultar.Click


        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        AccionPedidoVenta = AccionesFacturasVta.Consulta

        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString

        If TraerDatosPedidoVenta(PedidoVenta) = True Then
            ' Here the edit controls are disabled, whereas modify enables them, which is what
            ' makes this mode read-only.
            DesActivaControles()
            ActivaOpciones()
            DesActivaAcciones()
            ResetTABS()
            Me.Text = My.Application.Info.ProductName & " ( Consultando DOCUMENTO )"
        Else
            MsgBox("El DOCUMENTO Seleccionado no se localizo, refresca los datos e intenta de nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
        End If
    End Sub

End Class
