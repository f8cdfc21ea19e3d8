' Handlers for a form that lists sales documents in Grid and lets the user email, stamp, cancel,
' download and report on them. Every grid action reads the current row through named cells such as
' ColVenta, ColCliente and ColUUID, then checks status and document type before calling database
' routines or opening another form. State is shared through form-level and global fields
' (PedidoVenta, iSelectTab, Glb_ContactosEmail, the Glb_*_Cfdi values, NombreReporteCrystal,
' Reporte), so a dialog or routine must be filled in before the code that reads it runs. Stamping
' ends with RellenaGrid so the grid picks up the new stamp, while Rpts turns a SQL result into a
' Crystal report window.
Partial Public Class frmFacturacionInterCias
    Inherits System.Windows.Forms.Form

    Private Sub cmdEnviarEmailContactos_Click(sender As Object, e As EventArgs) Handles cmdEnviarEmailContactos.Click

        ' The guard only checks that rows exist; the following lines still read Grid.CurrentCell,
        ' so a grid with rows but no current cell would fail there.
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If

        ' Stored in the form-level PedidoVenta field rather than a local, so the value stays on
        ' the form after this handler ends.
        PedidoVenta = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColVenta").Value.ToString


        Dim DatosCotizacion() As String
        ' As used here, index 1 of the returned array holds the estatus and index 2 the document
        ' type; btnCancelaTimbre_Click reads the same two positions.
        DatosCotizacion = DameEstatusPedidoVenta(PedidoVenta)

        Dim Cliente As String
        Cliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCliente").Value.ToString


        ' Only an updated quotation goes down the quotation-email path; any other estatus or type
        ' falls to the invoice or rejection branches.
        If DatosCotizacion(1).Trim.ToUpper = "ACTUALIZAD" And DatosCotizacion(2).Trim.ToUpper = "COTIZACION" Then
            FrmSelContactos.txtCodigoCliProv.Text = Cliente.ToString.Trim
            FrmSelContactos.chkTipo.Checked = True
            FrmSelContactos.ShowDialog()
            ' The count is checked after the modal contact dialog closes, so sending happens only
            ' when Glb_ContactosEmail holds at least one entry at that point.
            If Glb_ContactosEmail.Count > 0 Then
                EnviarCotizacion()
            End If
        ElseIf DatosCotizacion(2).Trim.ToUpper = "FACTURA" Then
            ' An empty UUID cell marks an unstamped invoice, and only stamped invoices are sent
            ' together with their XML.
            If Not Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColUUID").Value.ToString = "" Then


                FrmSelContactos.txtCodigoCliProv.Text = Cliente.ToString.Trim
                FrmSelContactos.chkTipo.Checked = True
                FrmSelContactos.ShowDialog()
                If Glb_ContactosEmail.Count > 0 Then
                    EnviarFacturaConXML(PedidoVenta, Cliente)
                End If
                Me.Cursor = Cursors.Default
            Else
                MsgBox("Solo se pueden enviar facturas timbradas.", vbInformation, "Error")
            End If
        Else
            MsgBox("Solo se pueden enviar Facturas y el documento seleccionado no es una factura.", vbInformation, "Error")
        End If

    End Sub

    ''' <summary>
    ''' Tab changes are blocked unless code sets iSelectTab to 1 just before switching; the flag is
    ''' cleared on use, so each code-driven switch allows exactly one change and a later click by
    ''' the user is cancelled.
    ''' </summary>
    Private Sub SSTab_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles SSTab.Selecting
        'Si se selecciona la pestaña oculta salgo y no me cambio el foco
        If e.TabPage.Name = "TabCCP" Then
            ' The TabCCP page can be selected at any time and leaves iSelectTab untouched.
            e.Cancel = False
            Exit Sub
        End If
        If iSelectTab = 1 Then
            e.Cancel = False
            iSelectTab = 0
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub btnTimbrar_Click(sender As Object, e As EventArgs) Handles btnTimbrar.Click
        ' Disabling the button stops a second click from starting another stamp while one is
        ' running; the Finally block turns it back on on every path, including the early Exit Sub
        ' exits inside the Try.
        If btnTimbrar.Enabled = True Then
            btnTimbrar.Enabled = False

            Me.Cursor = Cursors.WaitCursor 'Curso de mano de carga

            Try
                Dim sUUID = ""
                Dim iPos As Integer
                Dim Movimiento, TipoDocto As String

                ' If there is no current row, CurrentRow is Nothing and the error goes to the
                ' Catch block below instead of reaching the iPos check.
                iPos = Me.Grid.CurrentRow.Index
                If iPos < 0 Then Exit Sub

                Movimiento = Grid.Rows.Item(iPos).Cells("ColVenta").Value.ToString.Trim
                Dim sCliente = Grid.Rows.Item(iPos).Cells("ColCliente").Value.ToString.Trim
                sUUID = Grid.Rows.Item(iPos).Cells("ColUUID").Value.ToString.Trim
                Dim Estatus As String = Grid.Rows.Item(iPos).Cells("ColEstatus").Value.ToString.Trim
                TipoDocto = Grid.Rows.Item(iPos).Cells("ColTipoDocto").Value.ToString.Trim

                'Valido UUID Vacio
                If sUUID.TrimEnd.Trim.Length > 0 And Trim(sUUID) <> "*" Then
                    ' A non-empty UUID other than "*" counts as already stamped, so "*" is treated
                    ' the same as an empty cell and the document can still be stamped.
                    MsgBox("El documento seleccionado ya ha sido timbrado anteriormente, favor de revizar su informacion", vbExclamation, "Operacion Cancelada")
                    Exit Sub
                End If

                'Valido si el documento es una Cotizacion
                If TipoDocto = "COTIZACION" Then
                    'Valido que se puedan Facturar las Cotizacion
                    Dim vDatos(2) As String
                    ' Success here is vDatos(0) equal to 1; any other code shows the message
                    ' returned in vDatos(1).
                    vDatos = CLI_SP_Cotizacion_Timbrable(Movimiento)

                    'Procesos
                    If vDatos(0) <> 1 Then
                        MsgBox(vDatos(1), vbExclamation, "Atencion")
                        Exit Sub
                    End If

                    ' This new array is replaced right away by the result of the next call.
                    vDatos = New String(3) {}
                    ' This routine uses the opposite convention: 0 means success, and vDatos(2)
                    ' then carries the sale created from the quotation.
                    vDatos = CLI_SP_GeneraFactura_Cot(Movimiento)

                    'Procesos
                    If vDatos(0) <> 0 Then
                        MsgBox(vDatos(1), vbExclamation, "Atencion")
                        Exit Sub
                    End If

                    Dim sVenta As String = vDatos(2)

                    sVenta = vDatos(2)
                    ' PuedeTimbrar is given the quotation movement and the company, not the new
                    ' sale, and stamping stops if it returns False.
                    Dim oOperaciones As New torreVio.CreacionCartaPorte.OperacionesController

                    'Antes de Timbrar ver si es carga cliente
                    If Not oOperaciones.PuedeTimbrar(Movimiento, Glb_Id_Empresa) Then
                        MsgBox("No es posible timbrar, debido a que no se ha incorporado el movimiento carta porte", vbExclamation, "Error (Timbrar)")
                        Exit Sub
                    End If

                    ' The XML is generated for the new sale sVenta, not for the quotation shown in
                    ' the grid.
                    GeneraXML_Factura_v40(sVenta, sCliente.Trim, False)
                    Me.Cursor = Cursors.WaitCursor  'Curso mano de carga

                ElseIf Estatus.TrimEnd.Trim = "ACTUALIZAD" Then
                    ' Si no te lo timbro como una factura Normal
                    Dim oOperaciones As New torreVio.CreacionCartaPorte.OperacionesController

                    'Antes de Timbrar ver si es carga cliente
                    If Not oOperaciones.PuedeTimbrar(Movimiento, Glb_Id_Empresa) Then
                        MsgBox("No es posible timbrar, debido a que no se ha incorporado el movimiento carta porte", vbExclamation, "Error (Timbrar)")
                        Exit Sub
                    End If

                    ' A plain updated document is stamped under its own movement.
                    GeneraXML_Factura_v40(Movimiento.Trim, sCliente.Trim, False)
                    Me.Cursor = Cursors.WaitCursor  'Curso mano de carga

                    Dim msgerror As String = ""

                    ' Runs after XML generation for the same movement; msgerror is passed in but
                    ' not read afterwards.
                    Call Conexiones.CLI_SP_Actualiza_NCRXANTICIPO(Movimiento, msgerror)

                Else

                    ' Any document that is neither a quotation nor updated is refused without
                    ' changing anything.
                    MsgBox("El documento seleccionado no cuenta con Estatus ACTUALIZAD", vbExclamation, "Operacion Cancelada")
                    Exit Sub

                End If

                Me.Cursor = Cursors.Default
                ' Reloads the grid only on a successful path so the new UUID appears; the Exit Sub
                ' exits skip the reload.
                RellenaGrid()

            Catch ex As Exception
                ' Any exception in the stamping steps ends up here, and the Finally block then
                ' restores the button and cursor.
                MessageBox.Show("Ocurrió un error inesperado durante el proceso de timbrado: " & vbCrLf & ex.Message, "Error Crítico", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Finally
                'Reabrimos el botón.
                btnTimbrar.Enabled = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub


    Private Sub btnCancelaTimbre_Click(sender As Object, e As EventArgs) Handles btnCancelaTimbre.Click

        ' A missing current row maps to -1 so the next check exits quietly.
        Dim iPos = If(Me.Grid.CurrentRow Is Nothing, -1, Me.Grid.CurrentRow.Index)
        If iPos < 0 Then Exit Sub

        Dim Venta, Sucursal As String
        Dim TipoCanc, AcuseCanc As String

        Venta = Grid.Rows.Item(iPos).Cells("Colventa").Value.ToString.Trim
        Sucursal = Grid.Rows.Item(iPos).Cells("ColSucursal").Value.ToString.Trim
        ' The Glb_*_Cfdi globals are filled from the selected row before the cancellation dialog
        ' opens.
        Glb_UUID_Cfdi = Grid.Rows.Item(iPos).Cells("ColUUID").Value.ToString.Trim
        Glb_Rfc_R_Cfdi = Grid.Rows.Item(iPos).Cells("ColRFC").Value.ToString.Trim
        Glb_Rfc_E_Cfdi = Glb_Rfc_Empresa
        ' CDbl parses the cell text with the current culture, so an empty or non-numeric importe
        ' raises an exception here.
        Glb_Total_Cfdi = CDbl(Grid.Rows.Item(iPos).Cells("ColImporte").Value.ToString.Trim)
        Glb_Id_Cliente_Cfdi = Grid.Rows.Item(iPos).Cells("ColCliente").Value.ToString.Trim
        Glb_Cliente_Cfdi = Grid.Rows.Item(iPos).Cells("ColNombreCliente").Value.ToString.Trim
        ' Only this cell is checked for Nothing; the other cells in this block are read with
        ' Value.ToString directly.
        If IsNothing(Grid.Rows.Item(iPos).Cells("ColUUID_RelCANC").Value) Then
            Glb_UUID_Rel_CFDI = ""
        Else
            Glb_UUID_Rel_CFDI = Grid.Rows.Item(iPos).Cells("ColUUID_RelCANC").Value.ToString.Trim
        End If

        ' The document key joins sale and client, e.g. "F100" and "C20" give "F100C20", the same
        ' way BtnXML_Click builds the XML file name.
        Glb_Cve_Documento_Cfdi = Trim(Venta) & Trim(Glb_Id_Cliente_Cfdi)
        Dim Estatus As String = Grid.Rows.Item(iPos).Cells("ColEstatus").Value.ToString.Trim
        ' Assigned from Value without ToString, relying on implicit conversion to String.
        TipoCanc = Grid.Rows.Item(iPos).Cells("ColTipoCanc").Value
        AcuseCanc = Grid.Rows.Item(iPos).Cells("ColAcuseCANC").Value.ToString.Trim
        Glb_cMotivoCANC_CFDI = Grid.Rows.Item(iPos).Cells("ColcMotivoCANC").Value.ToString.Trim
        Glb_MotivoCANC_CFDI = Grid.Rows.Item(iPos).Cells("ColMotivoCANC").Value.ToString.Trim

        'Valida Estatus
        Dim vDatos() As String

        vDatos = Conexiones.DameEstatusPedidoVenta(Venta)
        ' The estatus read from the grid is replaced by the value DameEstatusPedidoVenta returns.
        Estatus = vDatos(1)

        'Valido que sea un documento Adecuado
        If UCase(Trim(vDatos(2))) <> "FACTURA" Then
            MsgBox("El documento seleccionado no es valido, favor de revizar su informacion", vbExclamation, "Operacion Cancelada")
            Exit Sub
        End If

        'Valido UUID Vacio
        If Not (Glb_UUID_Cfdi.TrimEnd.Trim.Length > 0) Then
            ' The dialog opens only when the UUID is non-empty; an empty UUID stops here.
            MsgBox("El documento seleccionado tiene timbre Fiscal, favor de revizar su informacion", vbExclamation, "Operacion Cancelada")
            Exit Sub
        End If

        FrmMsgEstatusCFDI.txtUUID.Text = (Glb_UUID_Cfdi)
        FrmMsgEstatusCFDI.txtRFC_E.Text = (Glb_Rfc_E_Cfdi)
        FrmMsgEstatusCFDI.txtRFC_R.Text = (Glb_Rfc_R_Cfdi)
        FrmMsgEstatusCFDI.txtTotal.Text = (Glb_Total_Cfdi)
        FrmMsgEstatusCFDI.txt_Id_Sucursal.Text = (Sucursal)
        FrmMsgEstatusCFDI.txtId_Cliente.Text = (Glb_Id_Cliente_Cfdi)
        FrmMsgEstatusCFDI.txtCliente.Text = (Glb_Cliente_Cfdi)
        FrmMsgEstatusCFDI.txtMovimiento.Text = (Glb_Cve_Documento_Cfdi)
        FrmMsgEstatusCFDI.txtsysEstatus.Text = (Estatus)
        ' Every document cancelled from this form is sent with the fixed type "I".
        FrmMsgEstatusCFDI.txtTipoCFDI.Text = "I"
        FrmMsgEstatusCFDI.txtsys_EsCancelable.Text = (TipoCanc)
        FrmMsgEstatusCFDI.txtsys_CveMotivoCanc.Text = (Glb_cMotivoCANC_CFDI)
        FrmMsgEstatusCFDI.txtSys_NuevoCFDI.Text = (Glb_UUID_Rel_CFDI)
        FrmMsgEstatusCFDI.txtsys_MotivoCanc.Text = (Glb_MotivoCANC_CFDI)
        ' Modal, so the handler waits until the status dialog is closed.
        FrmMsgEstatusCFDI.ShowDialog()
    End Sub

    Private Sub chkFactPendTimbrar_CheckedChanged(sender As Object, e As EventArgs) Handles chkFactPendTimbrar.CheckedChanged
        ' The two filter checkboxes exclude each other, and the date range is disabled while
        ' either is checked. Checking this box while the other is on makes the other handler
        ' re-enable the dates first, then this branch disables them, so they end up disabled.
        If chkFactPendTimbrar.Checked = True Then
            chk_Fact_SinAcuse.Checked = False
            DpFechaIni.Enabled = False
            DpFechaFin.Enabled = False
        Else
            DpFechaIni.Enabled = True
            DpFechaFin.Enabled = True
        End If

    End Sub
    Private Sub chk_Fact_SinAcuse_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Fact_SinAcuse.CheckedChanged
        If chk_Fact_SinAcuse.Checked = True Then
            chkFactPendTimbrar.Checked = False
            DpFechaIni.Enabled = False
            DpFechaFin.Enabled = False
        Else
            DpFechaIni.Enabled = True
            DpFechaFin.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Saves the stored XML of the selected document to a file the user picks.
    ''' </summary>
    Private Sub BtnXML_Click(sender As Object, e As EventArgs) Handles BtnXML.Click

        Dim iPos As Integer = -1
        If Me.Grid.CurrentRow IsNot Nothing Then iPos = Me.Grid.CurrentRow.Index
        If iPos < 0 Then Exit Sub

        ' Cell values go straight into String variables, so a DBNull cell would fail on the
        ' assignment.
        Dim Movimiento As String = Grid.Rows.Item(iPos).Cells("ColVenta").Value
        Dim sCliente As String = Grid.Rows.Item(iPos).Cells("ColCliente").Value
        Dim XMLNombre As String = Movimiento.Trim & sCliente.Trim
        Dim XML As String = DescargarXML(XMLNombre.Trim)

        ' An empty download does nothing and shows no message.
        If Len(XML) > 0 Then
            With SaveFileDialog1
                .Reset()
                .Filter = "Ficheros de texto (*.xml)|*.xml"
                .FileName = (XMLNombre.Trim + ".xml")
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' Both branches write the same file; deleting first means the append flag
                    ' starts a new file instead of adding to an old one.
                    If My.Computer.FileSystem.FileExists(.FileName) Then
                        My.Computer.FileSystem.DeleteFile(.FileName)
                        My.Computer.FileSystem.WriteAllText(.FileName, XML, True)
                    Else
                        My.Computer.FileSystem.WriteAllText(.FileName, XML, True)
                    End If
                End If
            End With
        End If


    End Sub

    Private Sub CmdReporteResumido_Click(sender As Object, e As EventArgs)
        ' Option 1 is the summary report, with no document key.
        Rpts(1, "")

    End Sub

    ''' <summary>
    ''' iOpt picks the report: 1 summary, 2 summary by seller, 3 detailed, 4 detailed by seller.
    ''' SqlReportes builds the query and the rows are copied into dt for the Crystal report.
    ''' </summary>
    Sub Rpts(iOpt As Integer, sCve_Documento As String)

        Dim sSQL As String = SqlReportes(iOpt, sCve_Documento)
        Dim dt As New DataTable

        Dim sTitulo As String

        Select Case iOpt
            Case 1 'Resumido
                ' Options 1 and 3 use the typed RptRepVentasDataTable; options 2 and 4 keep the
                ' plain DataTable created above.
                dt = New dsClientes.RptRepVentasDataTable
                NombreReporteCrystal = "rptRepDoctosClientes_" & Glb_Prefijo_Reporte & ".rpt"
                ' The title carries the date range in dd/MM/yyyy and the estatus combo text, e.g.
                ' "Reporte RESUMIDO del : 01/02/2024 Al 29/02/2024, Estatus = ACTUALIZAD".
                sTitulo = "Reporte RESUMIDO del : " & Format((DpFechaIni.Value), "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "dd/MM/yyyy") & ", Estatus = " & Trim(CboEstatusConsulta.Text) & ""
            Case 2 'Resumido por Vendedor
                NombreReporteCrystal = "rptRepDoctosClientesVend_" & Glb_Prefijo_Reporte & ".rpt"
                sTitulo = "Reporte RESUMIDO por VENDEDOR del : " & Format((DpFechaIni.Value), "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "dd/MM/yyyy") & ", Estatus = " & Trim(CboEstatusConsulta.Text) & ""

            Case 3 'Detallado
                dt = New dsClientes.RptRepVentasDataTable
                NombreReporteCrystal = "rptRepDoctosClientesDet_" & Glb_Prefijo_Reporte & ".rpt"
                sTitulo = "Reporte DETALLADO del : " & Format((DpFechaIni.Value), "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "dd/MM/yyyy") & ", Estatus = " & Trim(CboEstatusConsulta.Text) & ""

            Case 4 'Detallado por Vendedor
                NombreReporteCrystal = "rptRepDoctosClientesDetVend_" & Glb_Prefijo_Reporte & ".rpt"
                sTitulo = "Reporte DETALLADO por VENDEDOR del : " & Format((DpFechaIni.Value), "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "dd/MM/yyyy") & ", Estatus = " & Trim(CboEstatusConsulta.Text) & ""

        End Select


        Dim CMD As New SqlClient.SqlCommand(sSQL, Glb_cnnServer())

        ' The reader must be closed below before RsReporte is released.
        Dim RsReporte As SqlClient.SqlDataReader = CMD.ExecuteReader

        ' Clearing the rows ensures the table holds only this query's results.
        dt.Rows.Clear()
        If RsReporte.HasRows Then
            Dim fila As DataRow

            Do While RsReporte.Read
                fila = dt.NewRow
                ' Options 1 and 3 map source columns id_Cliente, NombreCliente and cotizacion to
                ' Cliente, Nombre and Referencia; the other options read line-item columns such as
                ' Articulo and Pedida under their own names.
                If iOpt = 1 Or iOpt = 3 Then
                    fila("movimiento") = Trim(RsReporte("movimiento"))
                    fila("Folio") = Trim(RsReporte("Folio"))
                    ' Dates are stored as yyyy/MM/dd text, not as date values.
                    fila("Fecha") = Format(RsReporte("Fecha"), ("yyyy/MM/dd"))
                    fila("Cliente") = Trim(RsReporte("id_Cliente"))
                    fila("Nombre") = Trim(RsReporte("NombreCliente"))
                    fila("Referencia") = Trim(RsReporte("cotizacion"))
                    fila("Concepto") = Trim(RsReporte("Concepto"))
                    fila("TipoDocto") = Trim(RsReporte("TipoDocto"))
                    fila("TipoCredito") = Trim(RsReporte("TipoCredito"))
                    fila("Sucursal") = Trim(RsReporte("Id_Sucursal"))
                    fila("Estatus") = Trim(RsReporte("Estatus"))
                    fila("Id_Usuario") = Trim(RsReporte("Id_Usuario"))
                    ' FormatNumber rounds to two decimals and inserts group separators by culture,
                    ' e.g. 1234.5 becomes "1,234.50" under a comma-grouping culture.
                    fila("Pedida") = FormatNumber(RsReporte("Cantidad"), 2)
                    fila("SubTotal") = FormatNumber(RsReporte("SubTotal"), 2)
                    fila("Descuento") = FormatNumber(RsReporte("Descuento"), 2)
                    fila("ImpIva") = FormatNumber(RsReporte("impuesto"), 2)
                    fila("Importe") = FormatNumber(RsReporte("Importe"), 2)
                    fila("Moneda") = RsReporte("Moneda")
                    fila("TC") = FormatNumber(RsReporte("TCambio"), 2)
                Else
                    fila("Movimiento") = Trim(RsReporte("Movimiento"))
                    fila("Folio") = Trim(RsReporte("Folio"))
                    fila("Fecha") = Format(RsReporte("Fecha"), ("yyyy/MM/dd"))
                    fila("Cliente") = Trim(RsReporte("Cliente"))
                    fila("Nombre") = Trim(RsReporte("Nombre"))
                    fila("TipoDocto") = Trim(RsReporte("TipoDocto"))
                    fila("TipoCredito") = Trim(RsReporte("TipoCredito"))
                    fila("TipoPago") = Trim(RsReporte("TipoPago"))
                    fila("Estatus") = Trim(RsReporte("Estatus"))
                    fila("Id_Usuario") = Trim(RsReporte("Id_Usuario"))

                    fila("Articulo") = Trim(RsReporte("Articulo"))
                    fila("Descripcion") = Trim(RsReporte("Descripcion"))
                    fila("UnidadVta") = Trim(RsReporte("UnidadVta"))
                    fila("Pedida") = FormatNumber(RsReporte("Pedida"), 2)
                    fila("SubTotal") = FormatNumber(RsReporte("SubTotal"), 2)
                    fila("Descuento") = FormatNumber(RsReporte("Descuento"), 2)
                    fila("ImpIva") = FormatNumber(RsReporte("ImpIva"), 2)
                    fila("Importe") = FormatNumber(RsReporte("Importe"), 2)

                End If
                dt.Rows.Add(fila)
            Loop
        End If

        RsReporte.Close()
        RsReporte = Nothing

        Dim f As New FrmReporte
        ' The report file is loaded from GlbRutaAccesoReportes, then the Glb_Modulo folder, then
        ' the name chosen in the Select Case.
        Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
        ' Each value is wrapped in single quotes so the Crystal formula reads it as a string
        ' literal.
        Reporte.DataDefinition.FormulaFields("Empresa").Text = "'" & Trim(Glb_Id_Empresa) & "'"
        Reporte.DataDefinition.FormulaFields("DetallesEmpresa").Text = "'" & Trim(Glb_DomicilioEmpresa) & "'"
        Reporte.DataDefinition.FormulaFields("MensajeEmpresa").Text = "'" & Trim(Glb_MensajeEmpresa) & "'"
        Reporte.DataDefinition.FormulaFields("NombreUsuario").Text = "'" & Trim(Glb_NombreUsuario) & "'"
        ' The filter title goes into the report only for the two by-seller options.
        If iOpt = 2 Or iOpt = 4 Then
            Reporte.DataDefinition.FormulaFields("Filtro").Text = "'" & Trim(sTitulo) & "'"
        End If

        Reporte.SetDataSource(dt)
        f.Text = Trim(sTitulo)
        f.Visor.ReportSource = Reporte
        f.WindowState = FormWindowState.Maximized
        ' Shown modeless and maximized, so the user can keep working on this form while the report
        ' is open.
        f.Show()
        Me.Cursor = Cursors.Default

    End Sub

End Class
