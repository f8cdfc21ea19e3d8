' Loads a stored credit note of type NCRXANTICIPO or NCREDITO into the form, and edits and saves
' its per-article detail. TraerDatosDocto reads the header, the customer data and four balance
' totals from CLI_EdoCta joined with Clientes, loads the related invoice for CFDI 3.3 notes, and
' then fills the detail grid. The detail lives in dtDetNC, which is bound to GridDetNC. Loading,
' importing invoice lines, removing a row and editing a cell all change dtDetNC and then call
' NCD_ActualizaTotalesDetalle to refresh the totals label. NCD_GuardaDetalleDelDocumento needs the
' note's document key; it renumbers the rows, saves them through NCDetalle and copies the returned
' totals into the header fields.
Partial Public Class frmNotaCredito
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the query finds the header row. The detail grid is loaded at the end
    ''' even when no header is found; in that case it gets whatever NCD_TraerDetalle returns for the
    ''' key.
    ''' </summary>
    Public Function TraerDatosDocto(ByVal Cve_DoctoNCR As String) As Boolean
        On Error GoTo ErrorTraer

        ' iOpcEx1 starts at 0 and becomes 1 only after a header row was read, so on the normal
        ' path it matches the function's result.
        iOpcEx1 = 0
        Dim sConsulta As String = ""


        ' The Coalesce defaults (PUE, 99, G02, MXN, MEX) give the catalog combos a value even when
        ' the document lacks one. version_cfdi defaults to '0', which matches neither branch of
        ' the version test, so gbReferencia keeps its current visibility.
        sConsulta = sConsulta & " Select Coalesce(Doc.TempAccion,'') as Accion,Coalesce(Doc.TempAutorizado,'') as Autorizado, coalesce(doc.version_cfdi,'0') as version_cfdi ,"
        sConsulta = sConsulta & " doc.id_Sucursal,cve_documento,Doc.Fecha,Doc.tipodoc as Tipo,Doc.sEstatus AS ESTATUS,Doc.Referencia, "
        sConsulta = sConsulta & " Coalesce(c.c_Pais,'MEX') as c_Pais, "
        sConsulta = sConsulta & " Coalesce(doc.c_MetodoPago,'PUE') as c_MetodoPago,Coalesce(doc.c_FormaPago,'99') as c_FormaPago, "
        sConsulta = sConsulta & " Coalesce(doc.c_UsoCFDI,'G02') as c_UsoCFDI,Coalesce(doc.c_Moneda,'MXN') as c_Moneda, "
        sConsulta = sConsulta & " doc.serie,doc.numero as Folio ,Doc.Id_Cliente,C.NOMBRE as NombreCliente,C.Rfc,doc.id_vendedor,"
        sConsulta = sConsulta & " Coalesce(c.direccion,'') as direccion , Coalesce(c.entrecalles,'') entrecalles ,Coalesce(c.colonia,'') colonia, Coalesce(c.ciudad,'') ciudad, Coalesce(c.edo,'') edo, Coalesce(c.c_pais,'MEX') c_pais,Coalesce(c.CPostal,'') CPostal,"
        sConsulta = sConsulta & " Concepto, doc.moneda, doc.tcambio, doc.importe, doc.iva, doc.total, doc.saldodocto,"
        sConsulta = sConsulta & " coalesce(cfdi_uuid,'') as cfdi_uuid,coalesce(cfdi_canc_acuse,'') as cfdi_canc_acuse,"

        ' The four subqueries cover the same customer, branch and currency, counting only
        ' ACTUALIZAD and REVOCADO movements. For example, a charge due yesterday gives DATEDIFF =
        ' 1 and counts as overdue; a charge due today counts as normal. A charge with a null due
        ' date counts only in saldoactual.
        sConsulta = sConsulta & " (select CoalEsce(Sum(d.SaldoDocto),0)  From CLI_EdoCta d where d.id_cliente = C.id_cliente and d.Id_Sucursal =doc.id_sucursal and d.moneda =doc.moneda and d.sEstatus IN ('ACTUALIZAD','REVOCADO') and D.CARGO>0) as saldoactual, "
        sConsulta = sConsulta & " (select CoalEsce(Sum(d.SaldoDocto),0)  From CLI_EdoCta d where d.id_cliente = C.id_cliente and d.Id_Sucursal =doc.id_sucursal and d.moneda =doc.moneda and d.sEstatus IN ('ACTUALIZAD','REVOCADO') and Datediff(Day,d.fechavence,GETDATE())<=0 and D.CARGO>0) as saldoNormal, "
        sConsulta = sConsulta & " (select CoalEsce(Sum(d.SaldoDocto),0)  From CLI_EdoCta d where d.id_cliente = C.id_cliente and d.Id_Sucursal =doc.id_sucursal and d.moneda =doc.moneda and d.sEstatus IN ('ACTUALIZAD','REVOCADO') and Datediff(Day,d.fechavence,GETDATE())>0 and D.CARGO>0) " & _
            " As saldoVencido, "
        sConsulta = sConsulta & " (select CoalEsce(Sum(d.SaldoDocto),0)  From CLI_EdoCta d where d.id_cliente = C.id_cliente and d.Id_Sucursal =doc.id_sucursal and d.moneda =doc.moneda and d.sEstatus IN ('ACTUALIZAD','REVOCADO') and D.abono>0 and d.saldodocto <0) as saldoafavor, "
        sConsulta = sConsulta & " Doc.importe, Doc.iva, Doc.total,"
        sConsulta = sConsulta & " Coalesce(Doc.Poliza,'') as Poliza,Coalesce(Doc.PolizaCancelacion,'') as PolizaCancelacion, "
        sConsulta = sConsulta & " Doc.fum, Doc.id_usuario"
        sConsulta = sConsulta & " From CLI_EdoCta  Doc "
        ' @IdEmpresa is used in both the join and the WHERE clause, so one parameter value serves
        ' both places.
        sConsulta = sConsulta & " inner join Clientes C on Doc.id_cliente=C.id_cliente AND DOC.ID_EMPRESA=@IdEmpresa"
        sConsulta = sConsulta & " Where Doc.CveTipoDocto in ('NCRXANTICIPO','NCREDITO') "
        sConsulta = sConsulta & " And Doc.Id_Empresa =@IdEmpresa"
        sConsulta = sConsulta & " And Doc.Cve_Documento= @CveDocto"

        Dim oCmd As New SqlClient.SqlCommand(sConsulta, Glb_cnnServer)
        oCmd.Parameters.AddWithValue("@IdEmpresa", Glb_Id_Empresa.Trim)
        oCmd.Parameters.AddWithValue("@CveDocto", Trim(Cve_DoctoNCR))
        Dim oDrDir As SqlClient.SqlDataReader
        Dim Estado As String


        oDrDir = oCmd.ExecuteReader
        TraerDatosDocto = False

        If oDrDir.HasRows Then
            ' If more than one row came back, each row overwrites the controls and the last one
            ' wins.
            Do While oDrDir.Read()
                DpFecha.Value = oDrDir.Item("Fecha")
                cboSucursal.Text = Trim(CStr(oDrDir.Item("id_sucursal")))


                txtMovimiento.Text = Trim(CStr(oDrDir.Item("cve_documento")))
                txtFolio.Text = Trim(oDrDir.Item("Folio"))

                txtSerie.Text = oDrDir.Item("Serie").ToString.Trim

                ' This test must run before TxtCliente is overwritten a few lines below. It sets
                ' iCambiaCliente from the customer shown before the load, which is "000000" here,
                ' not from the customer being loaded.
                If TxtCliente.Text.Trim = "000000" Then
                    iCambiaCliente = 1
                End If

                TxtConcepto.Text = oDrDir.Item("Concepto").ToString.Trim

                TxtCliente.Text = Trim(CStr(oDrDir.Item("Id_Cliente")))
                TxtRfcCliente.Text = Trim(CStr(oDrDir.Item("Rfc")))
                TxtNombreCliente.Text = Trim(CStr(oDrDir.Item("NombreCliente")))

                txtDirCli.Text = Trim(CStr(oDrDir.Item("Direccion")))
                txtCiudadCli.Text = Trim(CStr(oDrDir.Item("Ciudad")))
                txtEntreCallesCli.Text = Trim(CStr(oDrDir.Item("entrecalles")))
                txtColoniaCli.Text = Trim(CStr(oDrDir.Item("Colonia")))

                Estado = Trim(CStr(oDrDir.Item("edo")))
                CmbEstadocli.Text = Estado
                CboPaisCli.SelectedValue = Trim(CStr(oDrDir.Item("c_Pais")))

                txtCPCli.Text = Trim(CStr(oDrDir.Item("CPostal")))

                CboMetodoPago.SelectedValue = Trim(CStr(oDrDir.Item("c_MetodoPago")))

                cboUsoCfdi.SelectedValue = Trim(CStr(oDrDir.Item("c_UsoCFDI")))

                CboFormaPago.SelectedValue = (oDrDir.Item("c_FormaPago"))

                CboMoneda.SelectedValue = Trim(CStr(oDrDir.Item("c_Moneda")))

                txtImporte.Text = FormatCurrency(oDrDir.Item("importe"), 2)

                TxtImpIva.Text = FormatCurrency(CStr(oDrDir.Item("iva")), 2)

                txtTotal.Text = FormatCurrency(CStr(oDrDir.Item("Total")), 2)

                txtTipoCambio.Text = Trim(CStr(oDrDir.Item("tcambio")))

                ' The vendor list is filled for the loaded customer and branch before
                ' SeleccionaVendedorCaptura runs with the stored vendor id.
                pubRellenarCboVendedores(Me.CboVendedor, False, RTrim(TxtCliente.Text), oDrDir.Item("Id_Sucursal"))
                SeleccionaVendedorCaptura(oDrDir.Item("id_vendedor").ToString, "")

                ' A 3.3 note loads its related invoice from Cli_CFDI_Relacionados and hides the
                ' reference group. A 3.2 note shows it instead.
                If Trim(oDrDir.Item("version_cfdi")) = "3.3" Then

                    TraerListCFDIRelacionados(txtMovimiento.Text)

                    gbReferencia.Visible = False




                ElseIf Trim(oDrDir.Item("version_cfdi")) = "3.2" Then

                    gbReferencia.Visible = True

                End If

                TxtSaldoActual.Text = FormatCurrency(oDrDir.Item("saldoactual"), 2)
                TxtSaldoNormal.Text = FormatCurrency(oDrDir.Item("saldoNormal"), 2)
                TxtSaldoVencido.Text = FormatCurrency(oDrDir.Item("saldoVencido"), 2)
                TxtSaldoPorAplicar.Text = FormatCurrency(oDrDir.Item("saldoafavor"), 2)

            Loop
            TraerDatosDocto = True
            iOpcEx1 = 1

        End If
        oDrDir.Close()
        oDrDir = Nothing

        ' Errors in the detail load are caught and reported inside NCD_CargaDetalleEnPantalla, so
        ' they never reach ErrorTraer.
        NCD_CargaDetalleEnPantalla(Cve_DoctoNCR)

        Exit Function
ErrorTraer:
        ' The reader may still be open when the error happened during Read or while filling the
        ' controls. Closing it frees the shared connection for later commands.
        If oDrDir IsNot Nothing AndAlso Not oDrDir.IsClosed Then oDrDir.Close()
        oDrDir = Nothing
        TraerDatosDocto = False
        MsgBox(Err.Description, vbOKOnly + vbInformation, "Error ( TraerDatosDocto )")
    End Function
    '******************************************************************************************************************************
    '* Detalle de Nota de Credito por articulo
    '******************************************************************************************************************************

    Private Sub NCD_InicializaGridDetalle()
        ' AutoGenerateColumns builds the grid columns from the schema returned by
        ' NCD_NuevaTablaDetalle. Every column name set up below must exist in that table, or the
        ' indexer throws.
        dtDetNC = NCDetalle.NCD_NuevaTablaDetalle
        GridDetNC.AutoGenerateColumns = True
        GridDetNC.DataSource = dtDetNC
        ' With no new-row line, the grid has exactly one row per dtDetNC row. The remove and
        ' recalculation handlers reach the table row through each grid row's bound item.
        GridDetNC.AllowUserToAddRows = False

        If GridDetNC.Columns.Count > 0 Then
            GridDetNC.Columns("renglon").HeaderText = "Ren"
            GridDetNC.Columns("renglon").Width = 45
            GridDetNC.Columns("renglon").ReadOnly = True
            GridDetNC.Columns("articulo").HeaderText = "Codigo"
            GridDetNC.Columns("articulo").Width = 110
            GridDetNC.Columns("concepto").HeaderText = "Descripcion"
            GridDetNC.Columns("concepto").Width = 320
            GridDetNC.Columns("cantidad").HeaderText = "Cantidad"
            GridDetNC.Columns("cantidad").Width = 80
            GridDetNC.Columns("unidadvta").HeaderText = "Unidad"
            GridDetNC.Columns("unidadvta").Width = 70
            GridDetNC.Columns("precioventa").HeaderText = "Precio"
            GridDetNC.Columns("precioventa").Width = 90
            GridDetNC.Columns("importe").HeaderText = "Importe"
            GridDetNC.Columns("importe").Width = 100
            GridDetNC.Columns("importe").ReadOnly = True
            GridDetNC.Columns("iva").HeaderText = "IVA"
            GridDetNC.Columns("iva").Width = 90
            GridDetNC.Columns("iva").ReadOnly = True
            ' descuento and impRetencion are hidden but are still read by NCD_RecalculaRenglon and
            ' the totals.
            GridDetNC.Columns("descuento").Visible = False
            GridDetNC.Columns("impRetencion").Visible = False
            GridDetNC.Columns("c_ClaveProdServ").HeaderText = "ClaveProdServ"
            GridDetNC.Columns("c_ClaveProdServ").Width = 110
            GridDetNC.Columns("c_ClaveUnidad").HeaderText = "ClaveUnidad"
            GridDetNC.Columns("c_ClaveUnidad").Width = 100
            GridDetNC.Columns("c_Impuesto").Visible = False
            GridDetNC.Columns("c_TipoFactor").Visible = False
            GridDetNC.Columns("c_Tasa").HeaderText = "Tasa"
            GridDetNC.Columns("c_Tasa").Width = 70
            GridDetNC.Columns("c_Tasa").ReadOnly = True
            GridDetNC.Columns("c_ImpuestoR").Visible = False
            GridDetNC.Columns("c_TipoFactorR").Visible = False
            GridDetNC.Columns("c_TasaR").Visible = False
            GridDetNC.Columns("cve_documento_fact").Visible = False
        End If

        EstiloDetalleClasico(FrameDetNC, PanelBarraDetNC, GridDetNC)
        ' With an empty table, this sets the label to zeros: Importe 0.00, IVA 0.00, Total 0.00.
        NCD_ActualizaTotalesDetalle()
    End Sub

    Private Sub NCD_LimpiaDetalle()
        ' The rows are cleared before the box is unchecked. The CheckedChanged handler then sees
        ' zero rows and skips both the confirmation and the deletion of the stored detail.
        If dtDetNC IsNot Nothing Then dtDetNC.Rows.Clear()
        chkDesglosarArticulos.Checked = False
        NCD_ActualizaTotalesDetalle()
    End Sub

    Private Sub NCD_CargaDetalleEnPantalla(ByVal sCveDocto As String)
        Try
            ' The grid is built lazily on the first load, so the table and columns exist before
            ' rows are copied in.
            If dtDetNC Is Nothing Then NCD_InicializaGridDetalle()
            dtDetNC.Rows.Clear()
            Dim dt As DataTable = NCDetalle.NCD_TraerDetalle(Glb_Id_Empresa, sCveDocto.Trim)
            For Each r As DataRow In dt.Rows
                ' Copying by ItemArray is by position, so NCD_TraerDetalle must return the columns
                ' in the same order as dtDetNC.
                dtDetNC.Rows.Add(r.ItemArray)
            Next
            ' Setting the box fires CheckedChanged, which enables or locks editing to match. When
            ' the box is set to False here the table is empty, so no prompt appears.
            chkDesglosarArticulos.Checked = (dtDetNC.Rows.Count > 0)
            NCD_ActualizaTotalesDetalle()
        Catch ex As Exception
            MsgBox("No se pudo cargar el detalle por articulo: " & ex.Message, vbExclamation, "Detalle de Nota de Credito")
        End Try
    End Sub

    ''' <summary>
    ''' Total = importe + IVA − retention, summed over all rows. For example, rows of 100/16/0 and
    ''' 50/8/4 show Importe 150.00, IVA 24.00, Total 170.00. A DBNull value becomes "" and Val turns
    ''' it into 0.
    ''' </summary>
    Private Sub NCD_ActualizaTotalesDetalle()
        Dim dImp As Double = 0, dIva As Double = 0, dRet As Double = 0
        If dtDetNC IsNot Nothing Then
            For Each r As DataRow In dtDetNC.Rows
                dImp += Val(r("importe").ToString)
                dIva += Val(r("iva").ToString)
                dRet += Val(r("impRetencion").ToString)
            Next
        End If
        lblTotalesDetNC.Text = "Importe " & Format(dImp, "#,##0.00") & "   IVA " & Format(dIva, "#,##0.00") & _
                               "   Total " & Format(dImp + dIva - dRet, "#,##0.00")
    End Sub

    ' Recalcula el renglon despues de editar cantidad, precio, descuento o tasa
    Private Sub NCD_RecalculaRenglon(ByVal r As DataRow)
        ' The rates are applied as fractions. For example, cantidad 3 × precio 12.50 − descuento
        ' 2.50 gives importe 35.00; c_Tasa 0.16 gives iva 5.60 and c_TasaR 0.04 gives impRetencion
        ' 1.40. Each amount is rounded to 2 decimals.
        Dim dCantidad As Double = Val(r("cantidad").ToString)
        Dim dPrecio As Double = Val(r("precioventa").ToString)
        Dim dDesc As Double = Val(r("descuento").ToString)
        Dim dTasaIva As Double = Val(r("c_Tasa").ToString)
        Dim dTasaRet As Double = Val(r("c_TasaR").ToString)
        Dim dImp As Double = Math.Round(dCantidad * dPrecio - dDesc, 2)
        r("importe") = CDec(dImp)
        r("iva") = CDec(Math.Round(dImp * dTasaIva, 2))
        r("impRetencion") = CDec(Math.Round(dImp * dTasaRet, 2))
    End Sub

    Private Sub chkDesglosarArticulos_CheckedChanged(sender As Object, e As EventArgs) Handles chkDesglosarArticulos.CheckedChanged
        ' The checkbox both allows detail editing and enables the import and remove buttons.
        cmdTraerArtFactura.Enabled = chkDesglosarArticulos.Checked
        cmdQuitarRenglonNC.Enabled = chkDesglosarArticulos.Checked
        GridDetNC.ReadOnly = Not chkDesglosarArticulos.Checked
        ' The confirmation appears only when the box is unchecked while rows exist. Checking the
        ' box, or unchecking it with an empty table, just refreshes the totals.
        If Not chkDesglosarArticulos.Checked AndAlso dtDetNC IsNot Nothing AndAlso dtDetNC.Rows.Count > 0 Then
            If MsgBox("Se quitara el desglose por articulo y la nota de credito se timbrara con un solo concepto. Continuar?", vbYesNo + vbQuestion, "Detalle de Nota de Credito") = vbYes Then
                ' Answering yes deletes the stored detail at once, not on the next save. A
                ' failed delete is shown to the user with sErr.
                dtDetNC.Rows.Clear()
                ' A deletion on the server is attempted only for a note that already has a
                ' document key; a new note has nothing stored to delete.
                If Len(Trim(txtMovimiento.Text)) > 0 Then
                    Dim sErr As String = ""
                    If Not NCDetalle.NCD_BorraDetalle(Glb_Id_Empresa, txtMovimiento.Text.Trim, sErr) Then
                        MsgBox("No se pudo borrar el detalle guardado de la nota de credito:" & vbLf & sErr, vbExclamation, "Detalle de Nota de Credito")
                    End If
                End If
            Else
                ' Re-checking the box runs this handler again through its checked path, which
                ' restores the enabled controls and the totals. Exit Sub then avoids refreshing
                ' the totals a second time.
                chkDesglosarArticulos.Checked = True
                Exit Sub
            End If
        End If
        NCD_ActualizaTotalesDetalle()
    End Sub

    Private Sub cmdTraerArtFactura_Click(sender As Object, e As EventArgs) Handles cmdTraerArtFactura.Click
        ' The invoice key comes from txtMovimientoFactura, which TraerListCFDIRelacionados fills
        ' for 3.3 notes.
        If Len(Trim(txtMovimientoFactura.Text)) <= 0 Then
            MsgBox("Primero selecciona la factura a la que se le aplicara la nota de credito", vbInformation, "Detalle de Nota de Credito")
            Exit Sub
        End If
        Dim sErr As String = ""
        ' sErr holds any error text from the query. It is added to the "no rows" message when it
        ' is not empty.
        Dim dtFact As DataTable = NCDetalle.NCD_TraerRenglonesFactura(Glb_Id_Empresa, txtMovimientoFactura.Text.Trim, sErr)
        If dtFact Is Nothing OrElse dtFact.Rows.Count = 0 Then
            MsgBox("No se encontraron renglones para la factura " & txtMovimientoFactura.Text.Trim & IIf(Len(Trim(sErr)) > 0, vbLf & sErr, ""), vbExclamation, "Detalle de Nota de Credito")
            Exit Sub
        End If
        ' Answering No keeps the rows already entered unchanged.
        If dtDetNC.Rows.Count > 0 Then
            If MsgBox("Ya hay renglones capturados, se reemplazaran con los de la factura. Continuar?", vbYesNo + vbQuestion, "Detalle de Nota de Credito") = vbNo Then Exit Sub
            dtDetNC.Rows.Clear()
        End If
        For Each r As DataRow In dtFact.Rows
            ' Invoice rows are copied as they are, including their amounts. Quantities the user
            ' changes afterwards are recalculated through CellEndEdit.
            dtDetNC.Rows.Add(r.ItemArray)
        Next
        NCD_ActualizaTotalesDetalle()
        MsgBox("Se trajeron " & dtDetNC.Rows.Count & " renglones de la factura." & vbLf & _
               "Ajusta las cantidades a lo realmente devuelto y quita los renglones que no apliquen.", _
               vbInformation, "Detalle de Nota de Credito")
    End Sub

    Private Sub cmdQuitarRenglonNC_Click(sender As Object, e As EventArgs) Handles cmdQuitarRenglonNC.Click
        If GridDetNC.CurrentRow Is Nothing OrElse GridDetNC.CurrentRow.Index < 0 Then Exit Sub
        ' The table row is found through the grid row's DataRowView rather than the grid index, so
        ' it is the right row even if the grid is sorted differently from the table.
        Dim i As Integer = dtDetNC.Rows.IndexOf(CType(GridDetNC.CurrentRow.DataBoundItem, DataRowView).Row)
        If i >= 0 AndAlso i < dtDetNC.Rows.Count Then
            dtDetNC.Rows.RemoveAt(i)
            ' After a removal, renglon is renumbered from 1 in table order. For example, removing
            ' row 2 of 3 makes the old row 3 become row 2.
            Dim n As Integer = 1
            For Each r As DataRow In dtDetNC.Rows
                r("renglon") = n
                n += 1
            Next
            NCD_ActualizaTotalesDetalle()
        End If
    End Sub

    Private Sub GridDetNC_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GridDetNC.CellEndEdit
        If e.RowIndex < 0 OrElse e.RowIndex >= dtDetNC.Rows.Count Then Exit Sub
        ' Exceptions raised while the recalculated values are written into the row are shown to
        ' the user instead of escaping the event.
        Try
            NCD_RecalculaRenglon(CType(GridDetNC.Rows(e.RowIndex).DataBoundItem, DataRowView).Row)
            NCD_ActualizaTotalesDetalle()
        Catch ex As Exception
            MsgBox("Valor invalido en el renglon: " & ex.Message, vbExclamation, "Detalle de Nota de Credito")
        End Try
    End Sub

    ' Guarda el detalle por articulo ya con el movimiento de la nota asignado y pasa a
    ' Importe/IVA/Total los totales que regresa el guardado.
    Private Function NCD_GuardaDetalleDelDocumento(ByVal sCveDocto As String) As Boolean
        ' When no per-article breakdown is requested, there is nothing to save and the call counts
        ' as a success.
        If chkDesglosarArticulos.Checked = False Then
            NCD_GuardaDetalleDelDocumento = True
            Exit Function
        End If
        ' A checked box with no rows returns False. The note itself has already been saved without
        ' a breakdown.
        If dtDetNC Is Nothing OrElse dtDetNC.Rows.Count = 0 Then
            MsgBox("Marcaste que la nota de credito lleva detalle por articulo, pero no capturaste renglones." & vbLf & _
                  "La nota quedo registrada SIN desglose.", vbExclamation, "Detalle de Nota de Credito")
            NCD_GuardaDetalleDelDocumento = False
            Exit Function
        End If
        ' Rows are renumbered 1..n before saving, so the stored renglon values follow the current
        ' table order.
        Dim n As Integer = 1
        For Each r As DataRow In dtDetNC.Rows
            r("renglon") = n
            n += 1
        Next
        ' The result array holds a status code in element 0 (nonzero means failure) and a message
        ' in element 1. Elements 2 to 4 hold the saved importe, IVA and total.
        Dim sRes() As String = NCDetalle.NCD_GuardaDetalle(Glb_Id_Empresa, sCveDocto.Trim, dtDetNC, Glb_Usuario)
        If Val(sRes(0)) <> 0 Then
            MsgBox("No se pudo guardar el detalle por articulo:" & vbLf & sRes(1) & vbLf & vbLf & _
                  "La nota de credito quedo registrada, corrige el detalle y vuelve a guardarlo antes de timbrar.", vbExclamation, "Detalle de Nota de Credito")
            NCD_GuardaDetalleDelDocumento = False
            Exit Function
        End If
        ' These header values are written as plain "0.00" text, not in the currency format
        ' TraerDatosDocto uses when loading.
        txtImporte.Text = Format(Val(sRes(2)), "0.00")
        TxtImpIva.Text = Format(Val(sRes(3)), "0.00")
        txtTotal.Text = Format(Val(sRes(4)), "0.00")
        NCD_ActualizaTotalesDetalle()
        NCD_GuardaDetalleDelDocumento = True
    End Function

    Public Sub TraerListCFDIRelacionados(ByVal Movimiento As String)
        On Error GoTo ErrorTraer

        Dim sConsulta As String = ""

        sConsulta = "  Select R.Cve_Documento,R.Cve_Documento_Rel,R.UUID_Rel , Coalesce(C.SerieFiscal,'') as Serie,C.Numero as Folio"
        sConsulta = sConsulta & " FROM Cli_CFDI_Relacionados  R Inner join CLI_EdoCta C on R.Cve_Documento_Rel= C.Cve_Documento "
        sConsulta = sConsulta & " where R.Cve_Documento =@Movimiento"


        Dim oCmd As New SqlClient.SqlCommand(sConsulta, Glb_cnnServer)
        ' A Nothing key is sent as an empty string, so the parameter always has a value.
        oCmd.Parameters.AddWithValue("@Movimiento", If(Movimiento, ""))
        Dim oDrDir As SqlClient.SqlDataReader
        oDrDir = oCmd.ExecuteReader

        dtRelCfdi.Rows.Clear()

        If oDrDir.HasRows Then
            Do While oDrDir.Read()

                ' With several related documents, each one overwrites the invoice fields and the
                ' last one read stays on screen.
                txtMovimientoFactura.Text = Trim(oDrDir.Item("Cve_Documento_Rel"))
                txtUUIDFact.Text = Trim(oDrDir.Item("UUID_Rel"))
                txtSerieFactura.Text = oDrDir.Item("Serie")
                txtFolioFactura.Text = oDrDir.Item("Folio")


            Loop
        Else
            ' With no relation, the invoice fields are emptied so that data from a previously
            ' loaded note does not remain.
            txtMovimientoFactura.Text = ""
            txtUUIDFact.Text = ""
            txtSerieFactura.Text = ""
            txtFolioFactura.Text = ""
        End If
        oDrDir.Close()
        oDrDir = Nothing

        Exit Sub
ErrorTraer:
        ' The handler resets the cursor and closes an open reader before showing the error, so the
        ' form is not left in a busy state.
        Me.Cursor = Cursors.Default
        If oDrDir IsNot Nothing AndAlso Not oDrDir.IsClosed Then oDrDir.Close()
        oDrDir = Nothing
        MsgBox(Err.Description, vbOKOnly + vbInformation, "Error ( TraerListCFDIRelacionados )")
    End Sub
End Class
