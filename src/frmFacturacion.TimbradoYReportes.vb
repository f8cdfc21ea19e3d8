' Drives the invoicing form's stamping, cancellation, XML download and sales report actions, all
' keyed on the grid's current row. Stamping reads the row and refuses documents that are already
' stamped. A quotation is first validated and turned into an invoice by Conexiones, and that
' invoice's key, not the quotation's, goes to CfdiTimbrar.GeneraXML_Factura_v40; any other
' document must carry status ACTUALIZAD. Cancellation copies the row into the shared Glb_*_Cfdi
' globals and passes them to FrmMsgEstatusCFDI, which opens as a modal dialog. Rpts runs the query
' from SqlReportes, copies its rows into a typed table and binds that table to a report viewer.
Imports System.Data.SqlClient
Partial Public Class frmFacturacion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stamps the selected row's document. Each refusal shows a message and exits before
    ''' RellenaGrid, so the grid is refreshed only when a stamping path ran to its end.
    ''' </summary>
    Private Sub btnTimbrar_Click(sender As Object, e As EventArgs) Handles btnTimbrar.Click
        'Revisa que le grid tenga datos
        Dim sCve_Documento As String = ""
        Dim sTipoDocto As String

        Dim Cliente As String
        Dim UUID As String
        Dim Estatus As String

        Dim fila As Integer

        'Timbres_Cfdi

        If Grid.CurrentRow Is Nothing Then Exit Sub
        fila = Grid.CurrentRow.Index
        If fila >= 0 Then

            ' Each cell is read through Value.ToString, so a Nothing in ColVenta, ColCliente,
            ' ColUUID, ColEstatus or ColTipoDocto raises an exception here instead of showing a
            ' message.
            sCve_Documento = Grid.Rows(fila).Cells("ColVenta").Value.ToString.Trim
            Cliente = Grid.Rows(fila).Cells("ColCliente").Value.ToString.Trim
            UUID = Grid.Rows(fila).Cells("ColUUID").Value.ToString.Trim
            Estatus = Grid.Rows(fila).Cells("ColEstatus").Value.ToString.Trim
            sTipoDocto = Grid.Rows(fila).Cells("ColTipoDocto").Value.ToString.Trim

            'REvisa que el Documento no tenga timbre
            If UUID.TrimEnd.Trim.Length > 0 Then

                MsgBox("El documento seleccionado ya ha sido timbrado anteriormente, favor de revizar su informacion", vbExclamation, "Operacion Cancelada")
                Exit Sub

            Else

                'CFDI FACTURA CONTADO O CREDITO
                If sTipoDocto = "COTIZACION" Then
                    'Verifica que se pueda facturar la cotizacion
                    Dim arr_respuesta(2) As String
                    ' The quotation goes ahead only when element 0 of the answer equals 1; any
                    ' other value shows element 1 as the reason.
                    arr_respuesta = Conexiones.CLI_SP_Cotizacion_Timbrable(sCve_Documento)

                    If arr_respuesta(0) <> 1 Then
                        MsgBox(arr_respuesta(1), vbExclamation, "Atencion")
                        Exit Sub
                    End If

                    'Genera el documento de factura basado en la cotizarizacion y anticipos
                    Dim ArrFac(3) As String
                    ' The success test here is the opposite one: element 0 must be 0, element 1
                    ' carries the error text and element 2 the key of the generated invoice.
                    ArrFac = Conexiones.CLI_SP_GeneraFactura_Cot(sCve_Documento)

                    If ArrFac(0) <> 0 Then
                        MsgBox(ArrFac(1), vbExclamation, "Atencion")
                        Exit Sub
                    End If
                    Dim CveFac As String = ""
                    CveFac = ArrFac(2) 'Clave de referencia del documento de Factura Generado sde la cotizacion

                    CveFac = ArrFac(2) 'Clave de referencia del documento de Factura Generado sde la cotizacion

                    Dim controller As New CreacionCartaPorte.OperacionesController
                    ' The carta porte check uses the quotation key, while the XML below is
                    ' generated for CveFac, the new invoice's key.
                    If controller.PuedeTimbrar(sCve_Documento, Glb_Id_Empresa) = False Then
                        MsgBox("No es posible timbrar, debido a que no se ha incorporado el movimiento carta porte", vbExclamation, "Error (Timbrar)")
                        Exit Sub
                    End If

                    'Genera Factura de ingreso Contado = False y Crédito = True (Activo), Se cambia a Ingreso a Credito.
                    Call CfdiTimbrar.GeneraXML_Factura_v40(CveFac, Cliente.Trim, False)
                    ' The wait cursor is set only after GeneraXML_Factura_v40 returns and goes
                    ' back to Default once both branches finish.
                    Cursor = Cursors.WaitCursor
                Else

                    ' A non-quotation document must have exactly ACTUALIZAD as its status after
                    ' trimming; any other status stops here.
                    If Estatus.TrimEnd.Trim <> "ACTUALIZAD" Then

                        MsgBox("El documento seleccionado no cuenta con Estatus ACTUALIZAD", vbExclamation, "Operacion Cancelada")
                        Exit Sub

                    Else

                        Dim controller As New CreacionCartaPorte.OperacionesController
                        If controller.PuedeTimbrar(sCve_Documento, Glb_Id_Empresa) = False Then
                            MsgBox("No es posible timbrar, debido a que no se ha incorporado el movimiento carta porte", vbExclamation, "Error (Timbrar)")
                            Exit Sub
                        End If

                        ' Unlike the quotation path, the document's own key is stamped.
                        Call CfdiTimbrar.GeneraXML_Factura_v40(sCve_Documento.Trim, Cliente.Trim, False)

                        Cursor = Cursors.WaitCursor

                        'Actualiza el NCR generada por un anticipo
                        Dim sMsg_Anticipo As String = ""
                        ' Runs only on this path, after the XML call; quotations skip it.
                        Conexiones.CLI_SP_Actualiza_NCRXANTICIPO(sCve_Documento, sMsg_Anticipo)

                    End If

                End If

                ' Reached by both successful branches, so the cursor is Default again before the
                ' grid refresh.
                Cursor = Cursors.Default

            End If

            RellenaGrid()

        End If

    End Sub

    ''' <summary>
    ''' Prepares and opens the cancellation dialog for the selected invoice. The row's values go
    ''' into the shared Glb_*_Cfdi globals before any check runs, so even a refused selection leaves
    ''' them overwritten.
    ''' </summary>
    Private Sub btnCancelaTimbre_Click(sender As Object, e As EventArgs) Handles btnCancelaTimbre.Click
        'Revisa que le grid tenga datos
        Dim sCve_Documento As String = ""
        Dim sTipoDocto As String
        Dim Sucursal As String
        Dim Estatus As String
        Dim AcuseStatus As String

        Dim fila As Integer

        If Grid.CurrentRow Is Nothing Then Exit Sub
        fila = Grid.CurrentRow.Index
        If fila >= 0 Then

            sCve_Documento = Grid.Rows(fila).Cells("Colventa").Value.ToString.Trim
            Sucursal = Grid.Rows(fila).Cells("ColSucursal").Value.ToString.Trim
            Glb_UUID_Cfdi = Grid.Rows(fila).Cells("ColUUID").Value.ToString.Trim
            Glb_Rfc_R_Cfdi = Grid.Rows(fila).Cells("ColRFC").Value.ToString.Trim
            Glb_Rfc_E_Cfdi = Glb_Rfc_Empresa
            Glb_Total_Cfdi = Grid.Rows(fila).Cells("ColImporte").Value.ToString.Trim
            Glb_Id_Cliente_Cfdi = Grid.Rows(fila).Cells("ColCliente").Value.ToString.Trim
            Glb_Cliente_Cfdi = Grid.Rows(fila).Cells("ColNombreCliente").Value.ToString.Trim

            ' Unlike the other cells, the related UUID may be Nothing; it then becomes an empty
            ' string.
            If IsNothing(Grid.Rows(fila).Cells("ColUUID_RelCANC").Value) Then Glb_UUID_Rel_CFDI = "" Else Glb_UUID_Rel_CFDI = Grid.Rows(fila).Cells("ColUUID_RelCANC").Value.ToString.Trim
            ' Joins document key and client id with no separator, e.g. F100 and C25 give F100C25;
            ' BtnXML_Click builds the same key for DescargarXML.
            Glb_Cve_Documento_Cfdi = Trim(sCve_Documento) & Trim(Glb_Id_Cliente_Cfdi)
            Dim MovTipo_Cfdi As String

            Estatus = Grid.Rows(fila).Cells("ColEstatus").Value.ToString.Trim
            ' ColTipoCanc is assigned without ToString or Trim, so the dialog receives it as
            ' stored.
            MovTipo_Cfdi = Grid.Rows(fila).Cells("ColTipoCanc").Value
            AcuseStatus = Grid.Rows(fila).Cells("ColAcuseCANC").Value.ToString.Trim


            Glb_cMotivoCANC_CFDI = Grid.Rows(fila).Cells("ColcMotivoCANC").Value.ToString.Trim
            Glb_MotivoCANC_CFDI = Grid.Rows(fila).Cells("ColMotivoCANC").Value.ToString.Trim

            Dim ArrRes() As String

            ' The grid's status and type are replaced by what DameEstatusPedidoVenta returns:
            ' element 1 is the status and element 2 the document type, so the type check below
            ' does not rely on the grid.
            ArrRes = Conexiones.DameEstatusPedidoVenta(sCve_Documento)
            Estatus = ArrRes(1)
            sTipoDocto = ArrRes(2)

            'REvisa que el Documento sea una factura
            If Not UCase((Trim(ArrRes(2)))) = "FACTURA" Then
                MsgBox("El documento seleccionado no es valido, favor de revizar su informacion", vbExclamation, "Operacion Cancelada")
                Exit Sub
            End If


            'REvisa que el Documento tenga timbre
            If Glb_UUID_Cfdi.TrimEnd.Trim.Length <= 0 Then

                MsgBox("El documento seleccionado tiene timbre Fiscal, favor de revizar su informacion", vbExclamation, "Operacion Cancelada")
                Exit Sub

            Else

                ' FrmMsgEstatusCFDI is used through its default instance. Every field is filled
                ' before the modal ShowDialog call, and TipoCFDI is fixed to I.
                FrmMsgEstatusCFDI.txtUUID.Text = Glb_UUID_Cfdi
                FrmMsgEstatusCFDI.txtRFC_E.Text = Glb_Rfc_E_Cfdi
                FrmMsgEstatusCFDI.txtRFC_R.Text = Glb_Rfc_R_Cfdi
                FrmMsgEstatusCFDI.txtTotal.Text = Glb_Total_Cfdi
                FrmMsgEstatusCFDI.txt_Id_Sucursal.Text = Sucursal
                FrmMsgEstatusCFDI.txtId_Cliente.Text = Glb_Id_Cliente_Cfdi
                FrmMsgEstatusCFDI.txtCliente.Text = Glb_Cliente_Cfdi
                FrmMsgEstatusCFDI.txtMovimiento.Text = Glb_Cve_Documento_Cfdi
                FrmMsgEstatusCFDI.txtsysEstatus.Text = Estatus
                FrmMsgEstatusCFDI.txtTipoCFDI.Text = "I"
                FrmMsgEstatusCFDI.txtsys_EsCancelable.Text = MovTipo_Cfdi
                FrmMsgEstatusCFDI.txtsys_CveMotivoCanc.Text = Glb_cMotivoCANC_CFDI
                FrmMsgEstatusCFDI.txtSys_NuevoCFDI.Text = Glb_UUID_Rel_CFDI
                FrmMsgEstatusCFDI.txtsys_MotivoCanc.Text = Glb_MotivoCANC_CFDI

                FrmMsgEstatusCFDI.ShowDialog()

            End If

        End If

    End Sub

    ''' <summary>
    ''' The two filter checkboxes exclude each other, and either one disables the date range.
    ''' Unchecking the other box fires its handler, which re-enables the dates, so the disabling
    ''' that follows must stay after it.
    ''' </summary>
    Private Sub chkFactPendTimbrar_CheckedChanged(sender As Object, e As EventArgs) Handles chkFactPendTimbrar.CheckedChanged
        If chkFactPendTimbrar.Checked Then
            chk_Fact_SinAcuse.Checked = False
            DpFechaIni.Enabled = False
            DpFechaFin.Enabled = False

        Else
            DpFechaIni.Enabled = True
            DpFechaFin.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Mirror of chkFactPendTimbrar_CheckedChanged, with the same order of steps for the same
    ''' reason.
    ''' </summary>
    Private Sub chk_Fact_SinAcuse_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Fact_SinAcuse.CheckedChanged
        If chk_Fact_SinAcuse.Checked Then
            chkFactPendTimbrar.Checked = False
            DpFechaIni.Enabled = False
            DpFechaFin.Enabled = False
        Else
            DpFechaIni.Enabled = True
            DpFechaFin.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Downloads the stamped XML for the selected row and saves it to a file the user picks.
    ''' </summary>
    Private Sub BtnXML_Click(sender As Object, e As EventArgs) Handles BtnXML.Click

        'Revisa que le grid tenga datos
        Dim sCve_Documento As String
        Dim sCliente As String

        'Timbres_Cfdi
        Dim fila As Integer
        If Grid.CurrentRow Is Nothing Then Exit Sub
        If fila >= 0 Then

            fila = Grid.CurrentRow.Index
            sCve_Documento = Grid.Rows(fila).Cells("ColVenta").Value
            sCliente = Grid.Rows(fila).Cells("ColCliente").Value

            ' Same document-plus-client key as Glb_Cve_Documento_Cfdi in btnCancelaTimbre_Click;
            ' it also becomes the suggested file name.
            Dim sCve_Doc As String = sCve_Documento.Trim & sCliente.Trim

            Dim CadXml As String = CfdiTimbrar.DescargarXML(sCve_Doc.Trim)

            ' An empty result from DescargarXML means there is nothing to save, and no message is
            ' shown.
            If Len(CadXml) > 0 Then

                With SaveFileDialog1

                    ' Reset clears the filter, name and other settings left on the shared
                    ' SaveFileDialog1 by earlier uses.
                    .Reset()
                    .Filter = "Ficheros de texto (*.xml)|*.xml"
                    .FileName = sCve_Doc.Trim & ".xml"

                    If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                        'Verifica si el archivo existe
                        If My.Computer.FileSystem.FileExists(.FileName) = True Then

                            ' Borra el archivo
                            My.Computer.FileSystem.DeleteFile(.FileName)
                            ' The delete first matters because WriteAllText is called with append
                            ' True; otherwise the new XML would be added after the old file's
                            ' content.
                            My.Computer.FileSystem.WriteAllText(.FileName, CadXml, True)

                        Else
                            My.Computer.FileSystem.WriteAllText(.FileName, CadXml, True)
                        End If

                    End If

                End With

            End If

        End If

    End Sub

    ''' <summary>
    ''' Shows the summary report; the empty key is passed on to SqlReportes.
    ''' </summary>
    Private Sub CmdReporteResumido_Click(sender As Object, e As EventArgs)
        Me.Rpts(1, "")
    End Sub

    ''' <summary>
    ''' iOpt 1 = summary, 2 = summary by seller, 3 = detailed, 4 = detailed by seller. Options 1 and
    ''' 2 read the summary's column names and 3 and 4 the detail's, as SqlReportes returns them.
    ''' </summary>
    Public Sub Rpts(iOpt As Integer, sCve_Documento As String)

        ' SqlReportes builds the query text from the option and the key. NombreReporteCrystal is
        ' not declared here; it is set by the Select Case below and read when the report file is
        ' loaded.
        Dim SqlClientes As String = SqlReportes(iOpt, sCve_Documento)
        Dim Tabla As DataTable = New DataTable
        Dim TituloReporte As String

        Select Case iOpt
            Case 1
                ' All four options fill the same typed table; only the report file and the title
                ' differ. Each title shows the date range as dd/MM/yyyy and the status combo's
                ' text.
                Tabla = New dsClientes.RptRepVentasDataTable
                NombreReporteCrystal = "rptRepDoctosClientes_" & Glb_Prefijo_Reporte & ".rpt"
                TituloReporte = "Reporte RESUMIDO del : " & Format(DpFechaIni.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "dd/MM/yyyy") & ", Estatus = " & Trim(CboEstatusConsulta.Text)
            Case 2
                Tabla = New dsClientes.RptRepVentasDataTable
                NombreReporteCrystal = "rptRepDoctosClientesVend_" & Glb_Prefijo_Reporte & ".rpt"
                TituloReporte = "Reporte RESUMIDO por VENDEDOR del : " & Format(DpFechaIni.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "dd/MM/yyyy") & ", Estatus = " & Trim(CboEstatusConsulta.Text)
            Case 3
                Tabla = New dsClientes.RptRepVentasDataTable
                NombreReporteCrystal = "rptRepDoctosClientesDet_" & Glb_Prefijo_Reporte & ".rpt"
                TituloReporte = "Reporte DETALLADO del : " & Format(DpFechaIni.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "dd/MM/yyyy") & ", Estatus = " & Trim(CboEstatusConsulta.Text)
            Case 4
                Tabla = New dsClientes.RptRepVentasDataTable
                NombreReporteCrystal = "rptRepDoctosClientesDetVend_" & Glb_Prefijo_Reporte & ".rpt"
                TituloReporte = "Reporte DETALLADO por VENDEDOR del : " & Format(DpFechaIni.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "dd/MM/yyyy") & ", Estatus = " & Trim(CboEstatusConsulta.Text)
        End Select

        ' Runs on the shared Conexiones.Glb_cnnServer connection, which must already be open. The
        ' reader is closed in Finally so the connection can serve later commands even if copying a
        ' row throws.
        Dim cmd As New SqlCommand(SqlClientes, Conexiones.Glb_cnnServer)
        Dim Rs As SqlDataReader
        Rs = cmd.ExecuteReader()
        Try

        Tabla.Rows.Clear()

        Dim Fila As DataRow

        If Rs.HasRows Then
            While Rs.Read = True

                Fila = Tabla.NewRow

                ' Options 1 and 2 take the client from id_Cliente, the quantity from Cantidad and
                ' the tax from impuesto. Options 3 and 4 use Cliente, Pedida and ImpIva instead.
                If iOpt = 1 Or iOpt = 2 Then
                    Fila.Item("movimiento") = Trim(Rs("movimiento"))
                    Fila.Item("Folio") = Trim(Rs("Folio"))
                    ' Dates are stored as yyyy/MM/dd text and amounts through FormatNumber with
                    ' two decimals, e.g. 1234.5 becomes 1,234.50 where regional settings group
                    ' thousands with commas.
                    Fila.Item("Fecha") = Format(Rs("Fecha"), "yyyy/MM/dd")
                    Fila.Item("Cliente") = Trim(Rs("id_Cliente"))
                    Fila.Item("Nombre") = Trim(Rs("NombreCliente"))
                    Fila.Item("Referencia") = Trim(Rs("cotizacion"))
                    Fila.Item("Concepto") = Trim(Rs("Concepto"))
                    Fila.Item("TipoDocto") = Trim(Rs("TipoDocto"))
                    Fila.Item("TipoCredito") = Trim(Rs("TipoCredito"))
                    Fila.Item("Sucursal") = Trim(Rs("Id_Sucursal"))
                    Fila.Item("Estatus") = Trim(Rs("Estatus"))
                    Fila.Item("Id_Usuario") = Trim(Rs("Id_Usuario"))
                    Fila.Item("Pedida") = FormatNumber(Rs("Cantidad"), 2)
                    Fila.Item("SubTotal") = FormatNumber(Rs("SubTotal"), 2)
                    Fila.Item("Descuento") = FormatNumber(Rs("Descuento"), 2)
                    Fila.Item("ImpIva") = FormatNumber(Rs("impuesto"), 2)
                    Fila.Item("Importe") = FormatNumber(Rs("Importe"), 2)
                    ' Moneda is copied without formatting. Only options 1 and 2 fill Referencia,
                    ' Concepto, Sucursal, Moneda and TC; options 3 and 4 fill TipoPago and the
                    ' article columns instead.
                    Fila.Item("Moneda") = Rs("Moneda")
                    Fila.Item("TC") = FormatNumber(Rs("TCambio"), 2)

                Else
                    ' The detail query names the movement Cve_Documento, so the movement column is
                    ' read under a different name than in the summary branch.
                    Fila.Item("Movimiento") = Trim(Rs("Cve_Documento"))
                    Fila.Item("Folio") = Trim(Rs("Folio"))
                    Fila.Item("Fecha") = Format(Rs("Fecha"), "yyyy/MM/dd")
                    Fila.Item("Cliente") = Trim(Rs("Cliente"))
                    Fila.Item("Nombre") = Trim(Rs("Nombre"))
                    Fila.Item("TipoDocto") = Trim(Rs("TipoDocto"))
                    Fila.Item("TipoCredito") = Trim(Rs("TipoCredito"))
                    Fila.Item("TipoPago") = Trim(Rs("TipoPago"))
                    Fila.Item("Estatus") = Trim(Rs("Estatus"))
                    Fila.Item("Id_Usuario") = Trim(Rs("Id_Usuario"))
                    Fila.Item("Articulo") = Trim(Rs("Articulo"))
                    Fila.Item("Descripcion") = Trim(Rs("Descripcion"))
                    Fila.Item("UnidadVta") = Trim(Rs("UnidadVta"))
                    Fila.Item("Pedida") = FormatNumber(Rs("Pedida"), 2)
                    Fila.Item("SubTotal") = FormatNumber(Rs("SubTotal"), 2)
                    Fila.Item("Descuento") = FormatNumber(Rs("Descuento"), 2)
                    Fila.Item("ImpIva") = FormatNumber(Rs("ImpIva"), 2)
                    Fila.Item("Importe") = FormatNumber(Rs("Importe"), 2)
                End If

                Tabla.Rows.Add(Fila)

            End While
        End If
        Finally
            Rs.Close()
        End Try
        Rs = Nothing

        Dim MuestraReporte As New FrmReporte

        ' The report file is found under GlbRutaAccesoReportes, then Glb_Modulo, then the name
        ' chosen above. Reporte is a form-level object that is loaded again on each call.
        Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
        ' Each formula value is wrapped in single quotes so the report reads it as a string
        ' literal.
        Reporte.DataDefinition.FormulaFields.Item("Empresa").Text = "'" & Trim(Glb_Id_Empresa) & "'"
        Reporte.DataDefinition.FormulaFields.Item("DetallesEmpresa").Text = "'" & Trim(Glb_DomicilioEmpresa) & "'"
        Reporte.DataDefinition.FormulaFields.Item("MensajeEmpresa").Text = "'" & Trim(Glb_MensajeEmpresa) & "'"
        Reporte.DataDefinition.FormulaFields.Item("NombreUsuario").Text = "'" & Trim(Glb_NombreUsuario) & "'"

        ' Only the two seller options get the title as Filtro; every option still uses the title
        ' as the window caption.
        If iOpt = 2 Or iOpt = 4 Then
            Reporte.DataDefinition.FormulaFields.Item("Filtro").Text = "'" & Trim(TituloReporte) & "'"
        End If

        Reporte.SetDataSource(Tabla)

        MuestraReporte.Text = Trim(TituloReporte)
        MuestraReporte.Visor.ReportSource = Reporte
        MuestraReporte.WindowState = FormWindowState.Maximized
        ' Show is non-modal, so Rpts returns at once while the report window stays open on its
        ' own.
        MuestraReporte.Show()

        Cursor = Cursors.Default

    End Sub

End Class
