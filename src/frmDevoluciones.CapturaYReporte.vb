' Captures a customer return against an invoice and prints an existing return as a CFDI report. In
' capture, the customer is resolved through CLI_SP_TraerDatosxCliente, whose results come back in
' global variables that CargaDatosCliente copies into the form. An invoice is then chosen in a
' dialog, and CargaFactura fills the invoice and return totals and the detail grid. Edits to
' returned quantities in GridArti are recalculated into dtDetalleDevolucion, which CmdAceptar
' saves. AccionDevoluciones is shared mode state: 1 or 2 enables capture behaviour, and 0 is
' browse mode.
Imports System.Data
Imports System.Data.sqlclient
Imports System.Drawing.Color
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Web

Partial Public Class frmDevoluciones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validation runs in both capture modes, but the Select only has Case 1, so mode 1 is the only
    ''' one that inserts. Mode 2 validates and then goes straight to the reset steps.
    ''' </summary>
    Private Sub CmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAceptar.Click
        ' The five slots are replaced by whatever array the insert or status call returns.
        Dim Resultado(4) As String
        ' Extraccion is passed to the insert as 0.
        Dim Extraccion As Integer = 0

        If AccionDevoluciones = 1 Or AccionDevoluciones = 2 Then
            If TxtCliente.Text.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una Devolucion sin haber especificado el cliente, Verifica Codigo de Cliente Para Continuar", MsgBoxStyle.Critical, "Cliente Incorrecto para Cotizacion")
                TxtCliente.Focus()
                Exit Sub
            End If
            If Glb_Id_Empresa.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una Devolucion sin haber especificado la Empresa, Favor de Verificar", MsgBoxStyle.Critical, "Empresa Incorrecta")
                Exit Sub
            End If
            If TxtConcepto.Text.Trim.Length <= 0 Then
                MsgBox("El Campo Concepto es obligatorio", MsgBoxStyle.Critical, "Concepto Incorrecto")
                TxtConcepto.Focus()
                Exit Sub
            End If
            ' OrElse keeps CDbl from running on an empty string. A total of 0 means no grid line
            ' has a returned quantity above zero, because GridArti_CellEndEdit writes this field
            ' from those lines.
            If TxtTotArticulos.Text.Trim.Length <= 0 OrElse CDbl(TxtTotArticulos.Text) = 0 Then
                MsgBox("No es posible generar la Devolucion si no ahi articulo que devolver", MsgBoxStyle.Critical, "Articulos no encontrados")
                btnSelFactura.Focus()
                Exit Sub
            End If
        End If

        Select Case AccionDevoluciones

            ' Alta saves dtDetalleDevolucion together with the linked invoice movement, concept
            ' and date.
            Case 1
                'Alta
                Resultado = CLI_SP_InsertaDevolucionCaptura(dtDetalleDevolucion, txtMovimientoFactura.Text, TxtConcepto.Text, DpFecha.Value, Extraccion)

                ' Val turns "0", and also any non-numeric text, into 0, so both count as success.
                ' Slot 2 then holds the new return's movement.
                If Val(Resultado(0)) = 0 Then
                    txtMovimiento.Text = Resultado(2)
                    MsgBox("La Devolucion " & Trim(txtMovimiento.Text) & "   Ha Sido Dado De Alta Correctamente", MsgBoxStyle.Information, "Generacion de Devoluciones")
                    Me.Cursor = Cursors.Default
                Else
                    MsgBox("La Devolucion no pudo registrarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "Generacion de Devoluciones")
                    ' Leaving here skips the reset, so the captured data stays on screen for
                    ' another attempt.
                    Exit Sub
                End If

                ' Reloads the main grid so the new return appears in the list.
                Call RellenaGrid()
        End Select
        ' Setting the mode back to 0 disables the capture-only paths in LostFocus, client search,
        ' invoice selection and cell editing.
        AccionDevoluciones = 0
        Call Reset()
        Call ActivaAcciones()
        Call DesActivaOpciones()
        Call DesActivaControles()
        Call ResetTABS()
    End Sub
    ''' <summary>
    ''' CLI_SP_TraerDatosxCliente must run before CargaDatosCliente, because it fills the globals
    ''' that CargaDatosCliente reads.
    ''' </summary>
    Private Sub txtCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCliente.LostFocus
        If TxtCliente.Text.Trim.Length > 0 Then
            If AccionDevoluciones = 1 Or AccionDevoluciones = 2 Then
                CLI_SP_TraerDatosxCliente(TxtCliente.Text)
                CargaDatosCliente()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies the last lookup's globals into the form when Glb_iExisteCliente is 1, and otherwise
    ''' clears the form with Reset. Val turns a non-numeric term into 0.
    ''' </summary>
    Private Sub CargaDatosCliente()
        On Error GoTo Errores
        If Glb_iExisteCliente = 1 Then
            TxtNombreCliente.Text = Glb_NombreCliente
            TxtRfcCliente.Text = Glb_RfcCliente
            txtEstatusCliente.Text = Glb_EstatusCliente
            iPlazo = Val(Glb_PlazoCliente)
            iPrecioxCliente = GLB_ListaPrecioCliente
        Else
            Reset()
        End If
        Exit Sub
Errores:
        ' Shows the error number and description joined together, with no separator between them.
        MsgBox(Err.Number.ToString & Err.Description)
    End Sub
    ''' <summary>
    ''' Abandons any capture: reloads the list, returns to browse mode, clears fields and tabs, and
    ''' restores the form title.
    ''' </summary>
    Private Sub CmdCancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancela.Click
        RellenaGrid()
        AccionDevoluciones = 0
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        Reset()
        ResetTABS()
        CmdSalir.Enabled = True
        Me.Text = My.Application.Info.ProductName & " Consulta de Documentos de Clientes "
    End Sub
    ''' <summary>
    ''' Opens the client selector and shows the customer globals as they stand afterwards. No new
    ''' CLI_SP_TraerDatosxCliente lookup is made here.
    ''' </summary>
    Private Sub BtnBuscarArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        frmSelCliente.ShowDialog()
        TxtCliente.Text = Glb_IdCliente
        CargaDatosCliente()
    End Sub
    Private Sub BtnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscarCliente.Click
        ' Errors from the dialog or the lookup are ignored, and execution carries on with the next
        ' statement.
        On Error Resume Next
        If AccionDevoluciones = 1 Or AccionDevoluciones = 2 Then
            frmSelCliente.ShowDialog()
            TxtCliente.Text = Glb_IdCliente
            CLI_SP_TraerDatosxCliente(TxtCliente.Text)

            CargaDatosCliente()
        End If
    End Sub
    ''' <summary>
    ''' Deletes the row of dtDetalleDevolucion at the grid's current position, then rebinds the
    ''' grid.
    ''' </summary>
    Private Sub cmdQuitarArt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If GridArti.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevamente", MsgBoxStyle.Information, "No ahi Articulo seleccinado")
            Exit Sub
        End If
        dtDetalleDevolucion.Rows(GridArti.CurrentRow.Index).Delete()
        GridArti.DataSource = dtDetalleDevolucion
    End Sub
    ''' <summary>
    ''' Prints the return selected in Grid. The status in slot 2 of DameEstatusPedidoVenta must read
    ''' DEVOLUCION, ignoring case and padding. Two tables are filled from stored procedure readers
    ''' and handed to the CFDI33_A Crystal report.
    ''' </summary>
    Private Sub CmdReporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReporte.Click
        Dim sIdCliente, sIdDevolucion As String
        Dim i As Integer
        Dim r_DocumentosxFactura As SqlDataReader
        Dim NewRow As DataRow
        Dim frm As FrmReporte
        Dim sMecanico As String = ""
        Dim Resultado(4) As String
        sIdDevolucion = ""

        ' With no current row or a negative index there is nothing to print.
        If Grid.CurrentRow Is Nothing Then Exit Sub
        i = Grid.CurrentRow.Index
        If i < 0 Then Exit Sub
        sIdCliente = Grid.Item("ColCliente", i).Value
        sIdDevolucion = Grid.Item("ColDevo", i).Value()

        Resultado = DameEstatusPedidoVenta(sIdDevolucion)

        If Resultado(2).Trim.ToUpper <> "DEVOLUCION" Then
            MsgBox("La cotizacion no presenta un estatus Actualizado, imposible generar impresion", MsgBoxStyle.Information, "Impresion de Cotizacion")
            Exit Sub
        End If


        ' Each reader row carries the document header fields repeated alongside one line's article
        ' fields, and each row becomes one report row.
        r_DocumentosxFactura = SP_ReporteCFDI_33_A(sIdDevolucion)

        ' Clearing first keeps rows from a previously printed document out of this report.
        dtRptCFDI_Factura.Rows.Clear()
        While r_DocumentosxFactura.Read
            NewRow = dtRptCFDI_Factura.NewRow()
            NewRow("versionCFDI") = r_DocumentosxFactura("version_cfdi").ToString
            NewRow("uuid") = r_DocumentosxFactura("uuid").ToString
            NewRow("fechatimbrado") = r_DocumentosxFactura("fechatimbrado").ToString
            NewRow("sellocfd") = r_DocumentosxFactura("sellocfd").ToString
            NewRow("sellosat") = r_DocumentosxFactura("sellosat").ToString
            NewRow("nocertificado") = r_DocumentosxFactura("nocertificado").ToString
            NewRow("nocertificadosat") = r_DocumentosxFactura("nocertificadosat").ToString
            NewRow("cadenasat") = r_DocumentosxFactura("cadenasat").ToString
            NewRow("nombreempresa") = r_DocumentosxFactura("nombreempresa").ToString
            NewRow("detalle1") = r_DocumentosxFactura("detalle1").ToString
            NewRow("telefonoempresa") = r_DocumentosxFactura("telefonoempresa").ToString
            NewRow("detalle2") = r_DocumentosxFactura("detalle2").ToString
            NewRow("rfcempresa") = r_DocumentosxFactura("rfcempresa").ToString
            NewRow("lugarexpedicion") = r_DocumentosxFactura("lugarexpedicion").ToString
            NewRow("regimenfiscal") = r_DocumentosxFactura("regimenfiscal").ToString
            NewRow("usocfdi") = r_DocumentosxFactura("usocfdi").ToString
            NewRow("metodopago") = r_DocumentosxFactura("metodopago").ToString
            NewRow("formapago") = r_DocumentosxFactura("formapago").ToString
            NewRow("noctapago") = r_DocumentosxFactura("noctapago").ToString
            NewRow("moneda") = r_DocumentosxFactura("moneda").ToString
            NewRow("tcambio") = r_DocumentosxFactura("tcambio").ToString
            NewRow("observaciones") = r_DocumentosxFactura("observaciones").ToString
            NewRow("tipodocto") = r_DocumentosxFactura("tipodocto").ToString
            NewRow("seriefiscal") = r_DocumentosxFactura("seriefiscal").ToString
            NewRow("folio") = r_DocumentosxFactura("folio").ToString
            ' The date is formatted as day/month/year with a 24-hour time.
            NewRow("fecha") = Format(r_DocumentosxFactura("fecha"), "dd/MM/yyyy HH:mm:ss")
            NewRow("movimiento") = r_DocumentosxFactura("movimiento").ToString
            NewRow("id_cliente") = r_DocumentosxFactura("id_cliente").ToString
            NewRow("nombre") = r_DocumentosxFactura("nombre").ToString
            NewRow("regimen_cliente") = r_DocumentosxFactura("cli_RegimenFiscal").ToString
            NewRow("rfc") = r_DocumentosxFactura("rfc").ToString
            NewRow("direccion") = r_DocumentosxFactura("direccion").ToString
            NewRow("entrecalles") = r_DocumentosxFactura("entrecalles").ToString
            NewRow("colonia") = r_DocumentosxFactura("colonia").ToString
            NewRow("ciudad") = r_DocumentosxFactura("ciudad").ToString
            NewRow("edo") = r_DocumentosxFactura("edo").ToString
            NewRow("pais") = r_DocumentosxFactura("pais").ToString
            NewRow("cp") = r_DocumentosxFactura("cp").ToString
            NewRow("tipocredito") = r_DocumentosxFactura("tipocredito").ToString
            NewRow("plazo") = r_DocumentosxFactura("plazo").ToString
            NewRow("fechavence") = Format(r_DocumentosxFactura("fechavence"), "dd/MM/yyyy HH:mm:ss")
            NewRow("concepto") = r_DocumentosxFactura("concepto").ToString
            NewRow("id_vendedor") = r_DocumentosxFactura("id_vendedor").ToString
            NewRow("nombrevendedor") = r_DocumentosxFactura("nombrevendedor").ToString
            NewRow("emailvendedor") = r_DocumentosxFactura("emailvendedor").ToString
            NewRow("c_claveprodserv") = r_DocumentosxFactura("c_claveprodserv").ToString
            NewRow("c_claveunidad") = r_DocumentosxFactura("c_claveunidad").ToString
            NewRow("articulo") = r_DocumentosxFactura("articulo").ToString
            NewRow("descripcion") = r_DocumentosxFactura("descripcion").ToString
            NewRow("unidadvta") = r_DocumentosxFactura("unidadvta").ToString
            NewRow("cantidad") = r_DocumentosxFactura("cantidad").ToString
            NewRow("precioventa") = r_DocumentosxFactura("precioventa").ToString
            NewRow("importeart") = r_DocumentosxFactura("importeart").ToString
            NewRow("ivaart") = r_DocumentosxFactura("ivaart").ToString
            NewRow("impuesto") = r_DocumentosxFactura("impuesto").ToString
            NewRow("impuestoart") = r_DocumentosxFactura("impuestoart").ToString
            NewRow("descuentoart") = r_DocumentosxFactura("descuentoart").ToString
            NewRow("subtotalart") = r_DocumentosxFactura("subtotalart").ToString
            NewRow("subtotal") = r_DocumentosxFactura("subtotal").ToString
            NewRow("impuestos") = r_DocumentosxFactura("impuestos").ToString
            NewRow("impuestos") = r_DocumentosxFactura("impuestos").ToString
            NewRow("descuentos") = r_DocumentosxFactura("descuentos").ToString
            NewRow("total") = r_DocumentosxFactura("total").ToString
            NewRow("renglones") = r_DocumentosxFactura("renglones").ToString
            NewRow("caso") = r_DocumentosxFactura("caso").ToString
            NewRow("serviciotaller") = r_DocumentosxFactura("serviciotaller").ToString
            NewRow("mecanico") = r_DocumentosxFactura("mecanico").ToString
            NewRow("Cfdi_TipoRelacion") = r_DocumentosxFactura("Cfdi_TipoRelacion").ToString
            NewRow("CFDI_Rel") = r_DocumentosxFactura("CFDI_Relacionados").ToString
            ' The first non-blank mechanic found is kept for every later row. For example, reader
            ' values "", "A", "B" give "", "A", "A".
            If Len(Trim(sMecanico)) <= 0 Then
                sMecanico = r_DocumentosxFactura("Mecanico").ToString
            End If
            NewRow("Mecanico") = sMecanico
            NewRow("Caso") = r_DocumentosxFactura("Caso")
            Dim sCadenaQR As String = ""
            Dim sImporteLetra As String = ""
            ' Spells out the total in words in the document's currency.
            sImporteLetra = NumeroaPesos(r_DocumentosxFactura("total"), r_DocumentosxFactura("c_Moneda").ToString)
            NewRow("ImporteconLetra") = sImporteLetra.Trim
            sCadenaQR = r_DocumentosxFactura("cbb").ToString
            ' The old QR image is disposed only after the new one is assigned, so the PictureBox
            ' never displays a disposed image.
            Dim imgAnterior As System.Drawing.Image = imgQR.Image
            imgQR.Image = GeneraQR(sCadenaQR)
            If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
            ' The images are stored as byte arrays so the report can draw them from the data
            ' table. The logo comes from the main window.
            NewRow("qr") = imgToByteConverter(imgQR.Image)
            NewRow("logo") = imgToByteConverter(MdiPrincipal.PicLogo.Image)
            dtRptCFDI_Factura.Rows.Add(NewRow)
        End While
        ' Releases the first reader before the variable is reused for the bank account query.
        r_DocumentosxFactura.Close()


        ' Each bank account row is tagged with the return's movement so the report can link it to
        ' the document.
        r_DocumentosxFactura = CLI_SP_InfoCtaBancariasxMovto(sIdDevolucion)

        dtRptCFDI_InfoBancaria.Rows.Clear()
        While r_DocumentosxFactura.Read
            NewRow = dtRptCFDI_InfoBancaria.NewRow()
            NewRow("Banco") = r_DocumentosxFactura("Banco").ToString
            NewRow("Cuenta") = r_DocumentosxFactura("Cuenta").ToString
            NewRow("Clabe") = r_DocumentosxFactura("Clabe").ToString
            NewRow("Movimiento") = sIdDevolucion
            dtRptCFDI_InfoBancaria.Rows.Add(NewRow)
        End While
        r_DocumentosxFactura.Close()

        frm = New FrmReporte
        NombreReporteCrystal = "CFDI33_A.rpt"
        ' The report path is built from the reports root, the module folder and the file name.
        Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))

        ' The table indexes follow the order of tables defined in the .rpt file.
        Reporte.Database.Tables(0).SetDataSource(dtRptCFDI_Factura)
        Reporte.Database.Tables(1).SetDataSource(dtRptCFDI_InfoBancaria)

        frm.Visor.ReportSource = Reporte

        frm.WindowState = FormWindowState.Maximized
        frm.Show()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Requires a customer, then opens the invoice selector filtered to that customer. Users with
    ''' the DEVO_Doctos_SinSaldo permission see the with-balance checkbox and can untick it. For
    ''' everyone else it stays hidden and checked.
    ''' </summary>
    Private Sub btnSelFactura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelFactura.Click
        Dim dr As DataRow
        Dim iListadoDoctos As Integer
        On Error Resume Next
        If Len(Trim(TxtCliente.Text)) <= 0 Then
            MsgBox("Debes Especificar el Cliente ", MsgBoxStyle.Exclamation, "Cliente no valido")
            Exit Sub
        End If
        iListadoDoctos = 0
        If ChecaPermisoDeUsuario(Glb_Usuario, "DEVO_Doctos_SinSaldo") Then
            iListadoDoctos = 1
        End If

        If AccionDevoluciones = 1 Or AccionDevoluciones = 2 Then

            frmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text
            ' The comprobante type is passed with its single quotes included.
            frmSelCFDiaRelacionar.txt_c_TipoComprobante.Text = "'I'"
            frmSelCFDiaRelacionar.txtTipoDoctoDefault.Text = "FACTURA"

            If iListadoDoctos = 1 Then
                frmSelCFDiaRelacionar.chkConSaldo.Visible = True
            Else
                frmSelCFDiaRelacionar.chkConSaldo.Visible = False
            End If
            frmSelCFDiaRelacionar.chkConSaldo.Checked = True
            frmSelCFDiaRelacionar.ShowDialog()

            ' The selector reports its choice through Glb_sUUIDRel and
            ' Glb_sCveDocumentoFacturaRel. A blank UUID leaves the form unchanged. Every non-blank
            ' pick adds another row to dtRelCfdi.
            If Len(Trim(Glb_sUUIDRel)) > 0 Then
                dr = dtRelCfdi.NewRow()
                ' The columns are written by position: the return's own movement, the invoice key,
                ' then the invoice UUID.
                dr(0) = txtMovimiento.Text
                dr(1) = Glb_sCveDocumentoFacturaRel
                dr(2) = Glb_sUUIDRel
                dtRelCfdi.Rows.Add(dr)

                txtMovimientoFactura.Text = Glb_sCveDocumentoFacturaRel
                txtUUIDFact.Text = Glb_sUUIDRel

                CargaFactura()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Finds the invoice whose trimmed movement followed by its trimmed customer id equals
    ''' txtMovimientoFactura. For example, movement "F100 " and customer "C7" match "F100C7". The
    ''' field is then overwritten with the movement alone.
    ''' </summary>
    Public Sub CargaFactura()
        On Error GoTo Errores

        ' iOpcEx1 stays 0 unless the invoice is found, and it becomes 1 before the detail grid is
        ' loaded.
        iOpcEx1 = 0

        Dim cmd As SqlCommand
        Dim r_Registro As SqlDataReader
        Dim Qry As String = ""

        Qry = ""
        Qry = Qry & "   Select Fact.movimiento,  Fact.Serie, Fact.Folio, Fact.Fecha, Fact.id_sucursal, Fact.ID_Cliente ,  "
        Qry = Qry & " Fact.NomFac, Fact.rfc, Fact.concepto, Fact.moneda, Fact.tcambio,"
        Qry = Qry & " Fact.Renglones, Fact.cantidad, Fact.Subtotal, Fact.impuestoart, Fact.Descuentoart, Fact.neto, Fact.Estatus"

        Qry = Qry & " From  Facturas Fact   "

        Qry = Qry & " inner join Clientes C on  Fact.id_Cliente = C.id_Cliente "

        Qry = Qry & " Where Fact.Id_Empresa = @Id_Empresa"

        Qry = Qry & " And rtrim(Fact.movimiento) + rtrim(Fact.Id_Cliente) = @MovimientoCliente"

        cmd = New SqlCommand(Qry, Glb_cnnServer())
        ' A Nothing company id becomes an empty string, so the parameter always has a value.
        cmd.Parameters.AddWithValue("@Id_Empresa", If(Glb_Id_Empresa, ""))
        cmd.Parameters.AddWithValue("@MovimientoCliente", Trim(txtMovimientoFactura.Text.Trim))

        r_Registro = cmd.ExecuteReader()
        If r_Registro.HasRows Then
            While r_Registro.Read
                txtMovimientoFactura.Text = Trim(r_Registro("movimiento"))
                txtFolioFactura.Text = Trim(r_Registro("Folio"))
                txtSerieFactura.Text = r_Registro("Serie").ToString.Trim
                TxtConceptoFactura.Text = r_Registro("Concepto").ToString.Trim


                TxtTotRenglonesFact.Text = Trim(r_Registro("Renglones"))
                TxtTotArticulosFact.Text = Trim(r_Registro("Cantidad"))
                TxtTotSubTotalFact.Text = FormatNumber((r_Registro("Subtotal")), 2)
                TxtTotImpIvaFact.Text = FormatNumber((r_Registro("impuestoart")), 2)
                txtTotDescuentosFact.Text = FormatNumber((r_Registro("Descuentoart")), 2)
                txtTotImporteFact.Text = FormatNumber((r_Registro("neto")), 2)


                ' The return totals start out equal to the invoice totals, so the whole invoice
                ' counts as returned until grid edits change them.
                TxtTotRenglones.Text = Trim(r_Registro("Renglones"))
                TxtTotArticulos.Text = Trim(r_Registro("Cantidad"))
                TxtTotSubTotal.Text = FormatNumber((r_Registro("Subtotal")), 2)
                TxtTotImpIva.Text = FormatNumber((r_Registro("impuestoart")), 2)
                txtTotDescuentos.Text = FormatNumber((r_Registro("Descuentoart")), 2)
                txtTotImporte.Text = FormatNumber((r_Registro("neto")), 2)
            End While

            iOpcEx1 = 1
            ' Loads the invoice lines into the detail grid using the movement alone, now that the
            ' field has been overwritten.
            Call RellenaGridDetalle("", txtMovimientoFactura.Text.Trim, 2)

        End If
        r_Registro.Close()
        r_Registro = Nothing
        Exit Sub
Errores:
        ' The reader may not have been opened when the error occurred, hence the Nothing check.
        If r_Registro IsNot Nothing Then r_Registro.Close()
        r_Registro = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerDatosDevolucion )")
    End Sub
    ''' <summary>
    ''' User clicks on tabs are cancelled. Code that changes tabs must set iSelectTab to 1 first,
    ''' and the flag is reset after one switch.
    ''' </summary>
    Private Sub SSTab_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles SSTab.Selecting
        If iSelectTab = 1 Then
            e.Cancel = False
            iSelectTab = 0
        Else
            e.Cancel = True
        End If
    End Sub
    Private Sub GridArti_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles GridArti.CellBeginEdit

    End Sub
    ''' <summary>
    ''' Acts only when the ColDevuelto cell is edited in a capture mode. It recalculates that line,
    ''' writes the amounts into its bound row, and then rebuilds the return totals from
    ''' dtDetalleDevolucion.
    ''' </summary>
    Private Sub GridArti_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridArti.CellEndEdit
        Dim iTotCantFact As Double
        Dim iTotDevuelto As Double

        If GridArti.Rows.Count > 0 And GridArti.Columns(e.ColumnIndex).Name.Trim.ToUpper = "COLDEVUELTO" And (AccionDevoluciones = 1 Or AccionDevoluciones = 2) Then
            Dim sImporte As Double
            Dim iCantArtFact As Double
            Dim sCantDevuelta As Double
            Dim iImpto As Double
            Dim sDesc As Double
            Dim total As Double
            Dim Precio As Double

            ' Val turns an empty or non-numeric cell into 0.
            iCantArtFact = Val(GridArti.Rows(e.RowIndex).Cells("ColFacturado").Value)
            sCantDevuelta = Val(GridArti.Rows(e.RowIndex).Cells("ColDevuelto").Value)

            ' The returned quantity is capped at the invoiced quantity. For example, typing 5
            ' against 3 invoiced stores 3.
            If sCantDevuelta > iCantArtFact Then
                sCantDevuelta = iCantArtFact
            End If

            Precio = Val(GridArti.Rows(e.RowIndex).Cells("PrecioVta").Value)
            iImpto = Val(GridArti.Rows(e.RowIndex).Cells("ColIva").Value)
            sDesc = Val(GridArti.Rows(e.RowIndex).Cells("colPorcDscto").Value)
            ' Line amounts for 3 units at 100 with 10 % off and ColIva 16 are 300 before the
            ' discount, 30 discount, 43.20 tax and 313.20 total.
            sImporte = Precio * sCantDevuelta
            ' sDesc and iImpto arrive as percentages and are reused to hold the computed amounts.
            sDesc = sImporte * (sDesc / 100)
            iImpto = (sImporte - sDesc) * (iImpto / 100)
            total = sImporte - sDesc + iImpto

            ' Writing through DataBoundItem updates the matching row of dtDetalleDevolucion even
            ' when the grid's display order differs from the table's.
            Dim drSel As DataRow = CType(GridArti.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
            drSel.Item("Cantidad") = sCantDevuelta
            drSel.Item("CantFact") = iCantArtFact

            drSel.Item("subtotal") = FormatNumber(total, 2)
            drSel.Item("impuesto") = FormatNumber(iImpto, 2)
            drSel.Item("dscto") = FormatNumber(sDesc, 2)
            drSel.Item("ImporteDevo") = FormatNumber(sImporte, 2)

            ' Only lines with a quantity above zero are counted, so lines set back to 0 drop out.
            ' When no line qualifies, Compute returns DBNull and the total becomes 0. IIf
            ' evaluates both branches, so each Compute call runs twice.
            iTotCantFact = IIf(IsDBNull(dtDetalleDevolucion.Compute("sum(Cantidad)", "Cantidad>0")), 0, dtDetalleDevolucion.Compute("sum(Cantidad)", "Cantidad>0"))
            sDesc = (IIf(IsDBNull(dtDetalleDevolucion.Compute("sum(dscto)", "Cantidad>0")), 0, dtDetalleDevolucion.Compute("sum(dscto)", "Cantidad>0")))

            iImpto = IIf(IsDBNull(dtDetalleDevolucion.Compute("sum(impuesto)", "Cantidad>0")), 0, dtDetalleDevolucion.Compute("sum(impuesto)", "Cantidad>0"))

            ' The count of articles with a returned quantity becomes the line total shown in
            ' TxtTotRenglones.
            iTotDevuelto = IIf(IsDBNull(dtDetalleDevolucion.Compute("count(Articulo)", "Cantidad>0")), 0, dtDetalleDevolucion.Compute("count(Articulo)", "Cantidad>0"))
            sImporte = IIf(IsDBNull(dtDetalleDevolucion.Compute("sum(ImporteDevo)", "Cantidad>0")), 0, dtDetalleDevolucion.Compute("sum(ImporteDevo)", "Cantidad>0"))
            ' The "subtotal" column holds each line's discounted price plus tax, so its sum is the
            ' grand total. The amount before discount and tax comes from the ImporteDevo sum instead.
            total = IIf(IsDBNull(dtDetalleDevolucion.Compute("sum(subtotal)", "Cantidad>0")), 0, dtDetalleDevolucion.Compute("sum(subtotal)", "Cantidad>0"))

            ' CmdAceptar reads TxtTotArticulos, and a total of 0 blocks saving.
            TxtTotArticulos.Text = FormatNumber(iTotCantFact, 0)
            txtTotDescuentos.Text = FormatNumber(sDesc, 2)
            TxtTotImpIva.Text = FormatNumber(iImpto, 2)
            TxtTotRenglones.Text = FormatNumber(iTotDevuelto, 0)
            TxtTotSubTotal.Text = FormatNumber(sImporte, 2)
            txtTotImporte.Text = FormatNumber(total, 2)
        End If

    End Sub
End Class
