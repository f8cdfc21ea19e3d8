' Fills Grid with a filtered list of documents (quotes, sales orders, prefacturas, remissions and
' invoices) and handles the form's New, Modify, Consult, Export and Exit buttons. RellenaGrid
' turns the filter controls into a positional string array for
' Conexiones.CLI_SP_MostrarDoctosRemisiones, then reads the returned SqlDataReader row by row. For
' each row it works out an action label and a delivery text, adds the grid row and colors it by
' document type, status, service type, SAT state and cancellation status. The New, Modify and
' Consult handlers set AccionPedidoVenta to 1, 2 or 3 before enabling or disabling the editing
' controls. Modify and Consult take the document key from the ColVenta cell of the current grid
' row and load it through TraerDatosPedidoVenta.
Imports System.Data.SqlClient

Partial Public Class frmRemisionesInterCias
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the grid from scratch on every call: it reads the filters, runs one query, clears
    ''' the old rows and adds one row per record, then shows the record count in the form title.
    ''' </summary>
    Public Sub RellenaGrid()
        ' Any runtime error jumps to Falla, which restores the cursor, closes the reader if it was
        ' opened and shows the error text. The grid keeps whatever rows had been added before the
        ' failure.
        On Error GoTo Falla

        Dim Sucursal As String = ""
        Dim TipoDocto As String = ""
        Dim Estatus As String = ""
        Dim Vendedor As String = ""
        Dim Moneda As String = ""
        Dim Id_Cliente As String = ""
        Dim TipoCredito As String = ""
        Dim FormaPago As String = ""
        Dim Cotizacion As String = ""
        Dim TipoServicio As String = ""
        Dim FechaIni As String = ""
        Dim FechaFin As String = ""
        Dim FacturaPendTimbrar As Integer = 0
        Dim Fact_SinAcuse As Integer = 0

        ' Variables para tomar los valores del Filtro

        If Trim(UCase(CboSucursalConsulta.Text)) = "TODOS" Or Trim(UCase(CboSucursalConsulta.Text)) = "TODAS" Or Trim(UCase(CboSucursalConsulta.Text)) = "0" Then
            Sucursal = ""
        Else
            Sucursal = CboSucursalConsulta.Text
        End If
        If Not cboTipoDoctoConsulta.Text = "TODOS" Then
            TipoDocto = cboTipoDoctoConsulta.Text
        Else
            TipoDocto = ""
        End If
        ' A blank status combo also leaves Estatus empty.
        If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
            Estatus = Trim(CboEstatusConsulta.Text)
        End If
        If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
            Vendedor = CboVendedorConsulta.SelectedValue.ToString.Trim
        Else
            Vendedor = ""
        End If
        Moneda = UCase(Trim(cboMonedaConsulta.SelectedValue))

        If Len(Trim(TxtClienteConsulta.Text)) = 0 Then
            Id_Cliente = ""
        Else
            Id_Cliente = TxtClienteConsulta.Text
        End If

        If Not CboTipoCreditoConsulta.Text.Trim.ToUpper = "TODOS" Then
            TipoCredito = Trim(CboTipoCreditoConsulta.Text)
        Else
            TipoCredito = ""
        End If

        ' As with the vendor, the selected value is sent rather than the visible text.
        If Not cboFormaPagoConsulta.Text.Trim.ToUpper = "TODOS" Then
            FormaPago = Trim(cboFormaPagoConsulta.SelectedValue)
        Else
            FormaPago = ""
        End If

        If txtCotizacion.Text.Trim.Length > 0 Then
            Cotizacion = txtCotizacion.Text.Trim
        Else
            Cotizacion = ""
        End If

        If Len(Trim(CboTipoServicio.Text)) > 0 And Not Trim(CboTipoServicio.Text) = "TODOS" Then
            TipoServicio = CboTipoServicio.Text
        Else
            TipoServicio = ""
        End If

        ' The two dates become an inclusive text range from 00:00:00 on the start day to 23:59:59
        ' on the end day, in yyyy/MM/dd form.
        FechaIni = Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00"
        FechaFin = Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59"

        ' The two checkboxes act as one three-way choice. If both are checked, only the
        ' pending-stamp flag is sent, as 1, and the other is sent as 0.
        If chkFactPendTimbrar.Checked Then
            FacturaPendTimbrar = 1
            Fact_SinAcuse = 0
        ElseIf chk_Fact_SinAcuse.Checked Then
            FacturaPendTimbrar = 0
            Fact_SinAcuse = 1
        Else
            FacturaPendTimbrar = 0
            Fact_SinAcuse = 0
        End If

        ' The argument order is positional and must match what
        ' Conexiones.CLI_SP_MostrarDoctosRemisiones expects. The array has indexes 0 to 14, only 0
        ' to 13 are filled, and the two integer flags become the strings "1" or "0".
        Dim Args(14) As String

        Args(0) = Sucursal
        Args(1) = TipoDocto
        Args(2) = Estatus
        Args(3) = Vendedor
        Args(4) = Moneda
        Args(5) = Id_Cliente
        Args(6) = TipoCredito
        Args(7) = FormaPago
        Args(8) = Cotizacion
        Args(9) = TipoServicio
        Args(10) = FechaIni
        Args(11) = FechaFin
        Args(12) = FacturaPendTimbrar
        Args(13) = Fact_SinAcuse

        ' The bar is put at the halfway mark while the query runs.
        Barra.Value = 0
        Barra.Maximum = 100

        Barra.Value = 50
        Dim Rs As SqlDataReader

        Rs = Conexiones.CLI_SP_MostrarDoctosRemisiones(Args)
        Dim NumReg As Integer = 0

        Cursor = Cursors.WaitCursor
        ' Old rows are cleared only after the query returns, so a failing query leaves the
        ' previous results on screen.
        Grid.Rows.Clear()

        Dim NomAccion As String = ""
        Dim Cfdi_uuid As String = ""
        Dim cfdi_canc_acuse As String = ""
        Dim iTipoEntrega As String = ""

        If Rs.HasRows Then
            Do While Rs.Read()
                ' This works with the Maximum and Value updates at the end of the loop. Row 0 sets
                ' Value to 0, then Maximum to 1 and Value to 1. Row 1 sets Value to 1, then
                ' Maximum to 2 and Value to 2. So after each row the bar stands full.
                Barra.Value = NumReg
                ' The stored Accion value is the default label. The branches below replace it for
                ' every non-invoice type.
                NomAccion = Trim(Rs.Item("Accion"))
                ' Only FACTURA rows show a UUID and a cancellation acknowledgment. Every other
                ' type resets both to empty so values from an earlier invoice row do not carry
                ' into later rows.
                If Trim(Rs.Item("CveTipoDocto")) = "FACTURA" Then
                    Cfdi_uuid = Trim(Rs.Item("cfdi_uuid"))
                    cfdi_canc_acuse = Trim(Rs.Item("cfdi_canc_acuse"))
                Else
                    ' COTIZACION always offers Generar Pedido. PEDIDO_VTA and PREFACTURA offer
                    ' Colocar Pedido in CAPTURA, Generar Remision in COLOCADO or BACKORDER, and
                    ' nothing otherwise. REMISION keeps its stored action, and any other type gets
                    ' no label.
                    If Trim(Rs.Item("CveTipoDocto")) = "COTIZACION" Then
                        NomAccion = "Generar Pedido"
                    ElseIf Trim(Rs.Item("CveTipoDocto")) = "PEDIDO_VTA" Or Trim(Rs.Item("CveTipoDocto")) = "PREFACTURA" Then
                        If Trim(Rs.Item("Estatus")).ToUpper = "CAPTURA" Then
                            NomAccion = "Colocar Pedido"
                        ElseIf Trim(Rs.Item("Estatus")).ToUpper = "COLOCADO" Or Trim(Rs.Item("Estatus")).ToUpper = "BACKORDER" Then
                            NomAccion = "Generar Remision"
                        Else
                            NomAccion = ""
                        End If
                    ElseIf Trim(Rs.Item("CveTipoDocto")) = "REMISION" Then
                        NomAccion = Trim(Rs.Item("Accion"))
                    Else
                        NomAccion = ""
                    End If
                    Cfdi_uuid = ""
                    cfdi_canc_acuse = ""
                End If

                ' Delivery code 1 shows CLIENTE, 2 shows REPARTO, and any other value shows a
                ' dashed placeholder.
                If Rs.Item("iTipoentrega") = 1 Then
                    iTipoEntrega = "CLIENTE"
                ElseIf Rs.Item("iTipoentrega") = 2 Then
                    iTipoEntrega = "REPARTO"
                Else
                    iTipoEntrega = "------"
                End If

                ' The values are matched to grid columns by position, so adding or reordering a
                ' column means changing this list in the same order. Amounts are shown with two
                ' decimals, the document date as dd/MM/yyyy and the last-change time with seconds.
                Grid.Rows.Add(Trim(NomAccion),
                          Trim(Rs("CveTipoDocto")),
                          Trim(Rs("Sol. Autorizacion")),
                          Trim(Rs!id_sucursal),
                          iTipoEntrega,
                          Trim(Rs!TipoServicio),
                          Trim(Rs!MovimientoTaller),
                          Trim(Rs!Caso),
                          Trim(Rs!movimiento),
                          Trim(Cfdi_uuid),
                          Trim(Rs!Estatus),
                          UCase(Trim(Rs("EstadoSAT"))),
                          Trim(Rs("StatusCanc")),
                          Trim(cfdi_canc_acuse),
                          Format(Rs!Fecha, "dd/MM/yyyy"),
                          Trim(Rs!Cotizacion),
                          Trim(Rs!Poliza),
                          Trim(Rs!CPoliza),
                          Trim(Rs!Id_Cliente),
                          Trim(Rs!NombreCliente),
                          Trim(Rs!Concepto),
                          Trim(Rs!Renglones),
                          FormatNumber(Rs!cantidad, 2),
                          FormatNumber(Rs!SubTotal, 2),
                          FormatNumber(Rs!impuestoart, 2),
                          FormatNumber(Rs!descuentoart, 2),
                          FormatNumber(Rs!neto, 2),
                          Trim(Rs!Moneda),
                          Trim(Rs!Tcambio),
                          Trim(Rs!TipoCredito),
                          Format(Rs!Fum, "dd/MM/yyyy HH:mm:ss"),
                          Trim(Rs!id_Usuario),
                          Trim(Rs!RFC),
                          Trim(Rs("c_ClaveCancelacion")),
                          Trim(Rs("MotivoCancelacion")),
                          Trim(Rs("UUID_RelCANC")))

                ' Sales order rows get a background by status: Azure for COLOCADO, Thistle for
                ' BACKORDER, Silver with maroon text for CANCELADO, and Silver for anything else.
                ' The type cell is always CornflowerBlue. PREFACTURA rows get no row coloring
                ' here.
                If Trim(Rs("CveTipoDocto")).ToString.ToUpper = "PEDIDO_VTA" Then
                    If Trim(Rs!Estatus).ToString.ToUpper = "COLOCADO" Then
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Azure
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                    ElseIf Trim(Rs!Estatus).ToString.ToUpper = "BACKORDER" Then
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Thistle
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                    ElseIf Trim(Rs!Estatus).ToString.ToUpper = "CANCELADO" Then
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Silver
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Maroon
                    Else
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Silver
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                    End If
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = Color.CornflowerBlue
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = Color.White
                End If

                ' Quote rows get the same WhiteSmoke and dark-blue colors on the whole row and on
                ' the type cell.
                If Trim(Rs("CveTipoDocto")).ToString.ToUpper = "COTIZACION" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.WhiteSmoke
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkBlue
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = Color.WhiteSmoke
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = Color.DarkBlue
                End If

                ' Remission rows in ACTUALIZAD or NORMAL are light yellow and REVOCADO rows are
                ' maroon with white text. Other statuses keep the default row colors, but the type
                ' cell is always yellow.
                If Trim(Rs("CveTipoDocto")).ToString.ToUpper = "REMISION" Then
                    If Trim(Rs!Estatus).ToString.ToUpper = "ACTUALIZAD" Then
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                    ElseIf Trim(Rs!Estatus).ToString.ToUpper = "NORMAL" Then
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                    ElseIf Trim(Rs!Estatus).ToString.ToUpper = "REVOCADO" Then
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Maroon
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                    End If
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = Color.Yellow
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = Color.DarkBlue
                End If

                ' The service type colors two cells, ColTipoServicio and ColServicio, rather than
                ' the whole row.
                If Trim(Rs("TipoServicio")).ToString.ToUpper = "FACTURABLE" Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoServicio").Style.BackColor = Color.LightGreen
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColServicio").Style.BackColor = Color.LightGreen
                ElseIf Trim(Rs("TipoServicio")).ToString.ToUpper = "GARANTIA" Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoServicio").Style.BackColor = Color.LightSalmon
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColServicio").Style.BackColor = Color.LightSalmon
                End If

                ' The delivery cell is colored by the same 1 and 2 codes that chose its text
                ' above.
                If Rs("iTipoentrega") = 1 Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColEntrega").Style.BackColor = Color.SkyBlue
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColEntrega").Style.ForeColor = Color.LemonChiffon
                ElseIf Rs("iTipoentrega") = 2 Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColEntrega").Style.BackColor = Color.IndianRed
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColEntrega").Style.ForeColor = Color.LemonChiffon
                End If

                ' Cell index 4 is the fifth value added to the row, the delivery text. It is
                ' struck through when iCliente is true.
                If Rs("iCliente") = True Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells(4).Style.Font = New Font(Me.Font.Name, Me.Font.Size, FontStyle.Strikeout)
                End If

                ' VIGENTE is shown in dark green, any other non-empty SAT state in maroon, and an
                ' empty state keeps the default colors.
                If UCase(Trim(Rs("EstadoSAT"))) = "VIGENTE" Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("Col_SAT_Estado").Style.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).Cells("Col_SAT_Estado").Style.ForeColor = Color.DarkGreen
                ElseIf Len(Trim(Rs("EstadoSAT"))) > 0 Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("Col_SAT_Estado").Style.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).Cells("Col_SAT_Estado").Style.ForeColor = Color.Maroon
                End If

                ' A non-empty cancellation status is green only when it reads CANCELABLE. Any
                ' other text is shown in salmon with dark red.
                If Len(Trim(Rs("StatusCanc"))) > 0 Then
                    If Trim(UCase(Rs("StatusCanc"))) = "CANCELABLE" Then
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoCanc").Style.BackColor = Color.LightGreen
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoCanc").Style.ForeColor = Color.DarkBlue
                    Else
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoCanc").Style.BackColor = Color.LightSalmon
                        Grid.Rows(Grid.Rows.Count - 1).Cells("ColTipoCanc").Style.ForeColor = Color.DarkRed
                    End If
                End If
                ' NumReg counts only the rows added, and it is the number shown in the form title.
                NumReg += 1
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
            Loop
        End If

        Cursor = Cursors.Default
        Me.Text = My.Application.Info.ProductName & " (" & NumReg & ") Documentos Encontrados "
        ' The reader is closed only after every row has been read.
        Rs.Close()
        Rs = Nothing
        Exit Sub
' The shared error exit for RellenaGrid. It reports only Err.Description, so the failing row or
' column is not shown.
Falla:
        Cursor = Cursors.Default
        If Rs IsNot Nothing Then Rs.Close()
        Rs = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
    End Sub
    ''' <summary>
    ''' Exports only after the user answers Yes, and hands the grid as displayed to
    ''' Conexiones.Exporta_a_Excel.
    ''' </summary>
    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Cursor = Cursors.WaitCursor
            Conexiones.Exporta_a_Excel(Grid)
            Cursor = Cursors.Default
        End If
    End Sub
    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Mode 1 clears the header, the item entry and the tabs. It also empties the related-CFDI and
    ''' applications tables and unbinds their list, and sets the previous balance and applied amount
    ''' to zero before focusing the date.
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
        listCfdiRelacionados.DataSource = Nothing
        txtSaldoAnt.Text = "0"
        txtMontoAplicado.Text = "0"
        DpFecha.Focus()
        Me.Text = My.Application.Info.ProductName & " ( Nuevo DOCUMENTO )"
    End Sub
    ''' <summary>
    ''' Mode 2 is allowed only for a document whose looked-up status, element 1 of the result, is
    ''' CAPTURA. Element 3 of the result must also not be "1".
    ''' </summary>
    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        ' The check only needs the grid to have rows. The key is then taken from the row of the
        ' current cell.
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        AccionPedidoVenta = 2
        ' The form is cleared before the status checks, so a refusal leaves the editing area
        ' empty.
        Reset()
        resetArticulo()
        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString

        Dim ResulPedidoVenta() As String = Conexiones.DameEstatusPedidoVenta(PedidoVenta)
        EstatusPedidoVenta = ResulPedidoVenta(1)

        Dim PedidoAuto As String = ResulPedidoVenta(3).ToString.Trim

        If UCase(Trim(EstatusPedidoVenta)) <> "CAPTURA" Then
            MsgBox("El Documento Seleccionado : " & Trim(PedidoVenta) & " No Presenta un Estatus de Captura, no es Posible Modificarlo", MsgBoxStyle.Critical, "Estatus Incorrecto")
            Exit Sub
        End If
        If PedidoAuto.ToString.Trim = "1" Then
            MsgBox("El Documento Seleccionado : " & Trim(PedidoVenta) & " ya fue autorizado por el Cliente, no es Posible Modificarlo", MsgBoxStyle.Critical, "Estatus Incorrecto")
            Exit Sub
        End If

        ' Controls are enabled only when the document loads. The quantity box is also switched on,
        ' and the global client id is set from the loaded client.
        If TraerDatosPedidoVenta(PedidoVenta) = True Then
            DesActivaAcciones()
            ActivaOpciones()
            ActivaControles()
            ResetTABS()
            Me.Text = My.Application.Info.ProductName & " ( Modificar Documento )"
            txtCantidad.Enabled = True
            NetVariables.Glb_IdCliente = TxtCliente.Text
        Else
            MsgBox("El Documento Seleccionado No Se Localizo, Refresca Datos e Intenta de Nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
        End If

    End Sub
    ''' <summary>
    ''' Mode 3 loads the same document without any status checks, then disables the editing controls
    ''' so it can only be viewed.
    ''' </summary>
    Private Sub cmdConsultar_Click(sender As Object, e As EventArgs) Handles cmdConsultar.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        AccionPedidoVenta = 3
        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString

        If TraerDatosPedidoVenta(PedidoVenta) = True Then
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
