' Handles the collections form's per-row actions. It prints a ledger voucher report, keeps the
' dollar and peso deposit boxes in step through the exchange rate, and stamps or cancels payment
' documents through CfdiTimbrar. It also downloads their XML, prints the payment report, keeps a
' list of related documents and emails chosen contacts. Almost every handler starts from the
' grid's current row, and form-level state links the steps. For example, CmdReporte_Click sets
' sPoliza before GeneraReportePolizaCob runs the query built by EstableceSqlPolizaCob into
' DtPoliza, which the report is then bound to. Shared Glb_ values are set just before the
' CfdiTimbrar calls.
Partial Public Class frmRegistroCobranza
    Inherits System.Windows.Forms.Form

    Private Sub CmdReporte_Click(sender As Object, e As EventArgs) Handles CmdReporte.Click
        ' Stops before the current row is read when SinRenglonValido rejects it for the ColPoliza
        ' column, so the Value.ToString below is not reached on a bad row.
        If SinRenglonValido("ColPoliza") Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbInformation, "Celda Invalida")
            Return
        End If
        ' sPoliza is form-level state that GeneraReportePolizaCob passes as @Poliza, so it must be
        ' set before that call.
        sPoliza = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPoliza").Value.ToString
        ' The report opens only when at least one voucher line came back. An empty result shows
        ' nothing and gives no message.
        If GeneraReportePolizaCob() = True Then
            Dim myFrm As New FrmReporte
            ' The file name is built from the report prefix and loaded from
            ' GlbRutaAccesoReportes\Glb_Modulo. For example, prefix X gives
            ' rptPolizaContable_X.rpt.
            NombreReporteCrystal = "rptPolizaContable_" & Glb_Prefijo_Reporte & ".rpt"
            Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))

            ' The value is wrapped in single quotes so the Crystal formula receives it as a string
            ' literal.
            Reporte.DataDefinition.FormulaFields.Item("NombreEmpresa").Text = "'" & GLb_NombreEmpresa & "'"
            ' DtPoliza was just filled by GeneraReportePolizaCob, and its column names must match
            ' the fields the report expects.
            Reporte.SetDataSource(DtPoliza)
            myFrm.Text = "'Reporte de Poliza(s) Actualizadas de " & Trim(Glb_Id_Empresa) & " desde el Dia : " & Format(DpFechaIni.Value, "dd/MM/yyyy") & " Hasta el Dia " & Format(DpFechaFin.Value, "dd/MM/yyyy") & "'"
            myFrm.Visor.ReportSource = Reporte
            myFrm.WindowState = FormWindowState.Maximized
            myFrm.Show()
        End If
    End Sub
    ''' <summary>
    ''' Each PolizasDet line is joined to its Polizas header, its CuentasCtb account name and its
    ''' Series name, with every join also matched on company. Because the joins are inner, a line
    ''' whose account or series has no match for the company is left out. Fecha, Serie, Numero,
    ''' Poliza, Renglon and the line Concepto come through PD.*.
    ''' </summary>
    Private Function EstableceSqlPolizaCob() As String
        Dim Sql As String = ""

        ' Header columns that share a name with a detail column are aliased (polconcepto,
        ' polreferencia and so on). That lets the reader tell the header concept (PolConcepto)
        ' from the line concept (Concepto).
        Sql = Sql & " Select " &
           "      P.Id_Empresa,      " &
           " Pd.id_sucursal,    " &
           " P.fechacap,       " &
           " P.estatus,        " &
           " P.nomcheque,      " &
           " P.impcheque,      " &
           " P.cifra,          " &
           " P.concepto AS polconcepto,        " &
           " P.referencia AS polreferencia,    " &
           " P.autonumsuc AS polautonumsuc,    " &
           " P.folio_aclaracion AS polfolio_aclaracion,    " &
           " P.usuario,    " &
           " PD.* ,        " &
           " C.Nombre,     " &
           " S.nombre As NombreSerie           " &
                " From Polizas P " &
                " INNER JOIN  PolizasDet PD ON P.poliza= PD.poliza AND P.Id_empresa      = PD.id_empresa" &
                " INNER JOIN CuentasCtb C  ON PD.Id_cuentactb   = C.id_cuentactb And P.Id_empresa      = C.id_empresa      " &
                " INNER JOIN Series S    ON P.Serie   = S.serie And P.Id_empresa      = S.id_empresa " &
                " Where " &
                " P.id_empresa      = @Id_Empresa and " &
                " P.Poliza      = @Poliza "
        ' Sorting by date, series, number and then Renglon keeps each voucher's lines together and
        ' in line order.
        Sql = Sql & " Order By P.Fecha, P.serie, P.Numero, Pd.Renglon "
        Return Sql
    End Function

    ''' <summary>
    ''' Runs the voucher query for Glb_Id_Empresa and sPoliza on the shared Glb_cnnServer connection
    ''' and copies each row into DtPoliza as trimmed text. Returns True only when at least one row
    ''' was read. The wait cursor set here is restored in Finally.
    ''' </summary>
    Private Function GeneraReportePolizaCob() As Boolean
        Dim todoOk As Boolean = False
        Me.Cursor = Cursors.WaitCursor
        Dim sSql As String = EstableceSqlPolizaCob()

        Barra.Value = 0
        Dim Cont_Reg = 0
        Dim Cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(sSql, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
        Cmd.Parameters.AddWithValue("@Poliza", Trim(sPoliza))
        Dim Dr As SqlClient.SqlDataReader
        Dr = Cmd.ExecuteReader()
        Try
        ' Clearing first keeps lines from a previously printed voucher out of this report.
        DtPoliza.Rows.Clear()

        If Dr.HasRows Then
            While Dr.Read
                rowTemp = DtPoliza.NewRow
                rowTemp("Empresa") = Trim(Dr("id_empresa"))
                rowTemp("Sucursal") = Trim(Dr("id_Sucursal"))
                ' The date is stored as text in year/month/day order, so sorting it as a string
                ' matches date order.
                rowTemp("Fecha") = Format(Dr("Fecha"), "yyyy/MM/dd")
                rowTemp("Poliza") = Trim(Dr("Poliza"))
                rowTemp("Serie") = Trim(Dr("Serie"))
                rowTemp("Numero") = Trim(Dr("Numero"))
                rowTemp("Usuario") = Trim(Dr("Usuario"))
                rowTemp("ConceptoPoliza") = Trim(Dr("PolConcepto"))
                rowTemp("Referencia") = Trim(Dr("PolReferencia"))
                rowTemp("Renglon") = Trim(Dr("Renglon"))
                rowTemp("id_cuentaCtb") = Trim(Dr("id_cuentaCtb"))
                rowTemp("Nombre") = Trim(Dr("Nombre"))
                rowTemp("ConceptoDet") = Trim(Dr("Concepto"))
                ' FormatNumber gives text with two decimals and culture grouping. For example,
                ' 1234.5 becomes 1,234.50 under a culture that groups with commas.
                rowTemp("Debe") = FormatNumber(Dr("Debe"), 2)
                rowTemp("Haber") = FormatNumber(Dr("Haber"), 2)
                DtPoliza.Rows.Add(rowTemp)
                Cont_Reg = Cont_Reg + 1
                ' Value is raised before Maximum. This works because the previous pass left
                ' Maximum equal to the new count; after three rows, Value is 3 and Maximum is 4.
                Barra.Value = Cont_Reg
                Barra.Maximum = Cont_Reg + 1
            End While
            todoOk = True
        End If

        ' Fills the bar at the end, including when no rows were read.
        Barra.Value = Barra.Maximum
        Finally
        ' Closing the reader in Finally frees the shared connection for the next command even if
        ' copying a row fails.
        Dr.Close()
        Dr = Nothing

        Me.Cursor = Cursors.Default
        End Try

        Return todoOk
    End Function

    ''' <summary>
    ''' When the dollar box loses focus with text in it, the box is reformatted as currency. If the
    ''' rate is numeric, pesos are recomputed as dollars times rate; for example, 100 at 17.5 gives
    ''' 1750, shown as currency. The multiplication converts both texts to numbers implicitly.
    ''' </summary>
    Private Sub TxtTotalDepositoDolares_LostFocus(sender As Object, e As EventArgs) Handles TxtTotalDepositoDolares.LostFocus
        Dim dt As DataTable
        If TxtTotalDepositoDolares.Text.Trim.Length > 0 Then
            TxtTotalDepositoDolares.Text = FormatCurrency(TxtTotalDepositoDolares.Text)
            If IsNumeric(txtTipoCambio.Text) Then
                TxtTotalDepositoPesos.Text = FormatCurrency(TxtTotalDepositoDolares.Text * txtTipoCambio.Text)
            End If
            ' dt is never assigned, so this sets GridPoliza's DataSource to Nothing and unbinds
            ' the grid whenever a dollar total is entered.
            GridPoliza.DataSource = dt
        End If
    End Sub

    ''' <summary>
    ''' The direction depends on CboMoneda, trimmed and upper-cased. For DOLARES, pesos = dollars ×
    ''' rate. For any other currency, dollars = pesos ÷ rate; for example, 1750 ÷ 17.5 gives 100.
    ''' </summary>
    Private Sub txtTipoCambio_LostFocus(sender As Object, e As EventArgs) Handles txtTipoCambio.LostFocus
        If UCase(Trim(CboMoneda.Text)) = "DOLARES" Then
            ' AndAlso short-circuits, so the > 0 comparison runs only on text already known to be
            ' numeric. Totals of zero or less leave the other box unchanged.
            If IsNumeric(txtTipoCambio.Text) AndAlso IsNumeric(TxtTotalDepositoDolares.Text) AndAlso TxtTotalDepositoDolares.Text > 0 Then
                TxtTotalDepositoPesos.Text = FormatCurrency(TxtTotalDepositoDolares.Text * txtTipoCambio.Text)
            End If
        Else
            If IsNumeric(txtTipoCambio.Text) AndAlso IsNumeric(TxtTotalDepositoPesos.Text) AndAlso TxtTotalDepositoPesos.Text > 0 Then
                TxtTotalDepositoDolares.Text = FormatCurrency(TxtTotalDepositoPesos.Text / txtTipoCambio.Text)
            End If
        End If
    End Sub

    Private Sub GridAplicaciones_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridAplicaciones.CellContentClick
    End Sub
    ''' <summary>
    ''' To stamp, the current row needs a movement, no UUID yet and a status of exactly ACTUALIZAD.
    ''' GeneraXML_Pagos_v40 then runs for the movement and client, and RellenaGrid reloads the grid
    ''' so the new UUID shows and blocks a second stamp.
    ''' </summary>
    Private Sub btnTimbrar_Click(sender As Object, e As EventArgs) Handles btnTimbrar.Click
        If Grid.Rows.Count > 0 Then
            ' Rows.Count > 0 is checked first, so CurrentRow is read only when the grid has rows.
            Dim row_index As Integer = Grid.CurrentRow.Index
            If row_index >= 0 AndAlso Grid.Rows(row_index).Cells("ColMovimiento").Value IsNot Nothing Then
                Dim cveDoctoCob As String = Grid.Rows(row_index).Cells("ColMovimiento").Value.ToString().Trim
                Dim Id_Cliente As String = Grid.Rows(row_index).Cells("ColId_Cliente").Value.ToString().Trim
                Dim sUUID As String = Grid.Rows(row_index).Cells("ColUUID").Value.ToString().Trim
                Dim sEstatus As String = Grid.Rows(row_index).Cells("ColEstatus").Value.ToString().Trim

                ' A non-empty UUID means the document is already stamped, so a duplicate stamp is
                ' refused.
                If sUUID.TrimEnd.Trim.Length > 0 Then
                    MsgBox("El documento seleccionado ya ha sido timbrado anteriormente, favor de revizar su informacion", vbExclamation, "Operacion Cancelada")
                    Return
                End If

                ' The comparison is case-sensitive and made after trimming.
                If sEstatus.TrimEnd.Trim() <> "ACTUALIZAD" Then
                    MsgBox("El documento seleccionado no cuenta con Estatus ACTUALIZAD", vbExclamation, "Operacion Cancelada")
                    Return
                End If

                Call CfdiTimbrar.GeneraXML_Pagos_v40(cveDoctoCob.Trim(), Id_Cliente.Trim(), False)
                RellenaGrid()
            End If
        End If
    End Sub

    ''' <summary>
    ''' To cancel, the cancellation data is copied from the current row into shared Glb_ values, and
    ''' the checks run in order. First the motive must be non-empty. Motive 01 also needs a related
    ''' UUID. Next, the row must already have a UUID and no cancellation acknowledgement. Only after
    ''' the user confirms does CancelacionFiscalV4 run.
    ''' </summary>
    Private Sub btnCancelaTimbre_Click(sender As Object, e As EventArgs) Handles btnCancelaTimbre.Click
        If Grid.Rows.Count > 0 Then

            Dim sUUID As String = ""
            Dim sAcuseCancel As String = ""

            Dim row_index As Integer = Grid.CurrentRow.Index
            If row_index >= 0 AndAlso Grid.Rows(row_index).Cells("ColMovimiento").Value IsNot Nothing Then
                Dim cveDoctoCob As String = Grid.Rows(row_index).Cells("ColMovimiento").Value.ToString.Trim
                Dim Id_Cliente As String = Grid.Rows(row_index).Cells("ColId_Cliente").Value.ToString().Trim
                sUUID = Grid.Rows(row_index).Cells("ColUUID").Value.ToString().Trim

                ''nuevas variables para cancelacion
                sAcuseCancel = Grid.Rows(row_index).Cells("ColAcuseCANC").Value.ToString().Trim
                Glb_Rfc_R_Cfdi = Grid.Rows(row_index).Cells("ColRFC").Value.ToString().Trim
                ''Se pasa 0 para la cancelacion no afecta el total 
                Glb_Total_Cfdi = 0
                Glb_Tipo_Cfdi = "P"
                Glb_cMotivoCANC_CFDI = Grid.Rows(row_index).Cells("ColcMotivoCANC").Value.ToString().Trim
                ' Glb_Rfc_R_Cfdi, Glb_Total_Cfdi and Glb_Tipo_Cfdi have already been overwritten
                ' when this check exits.
                If Len(Trim(Glb_cMotivoCANC_CFDI)) <= 0 Then
                    MsgBox("El Motivo de Cancelacion no es valido", vbExclamation, "Operacion Cancelada")
                    Exit Sub
                End If
                ' Only motive 01 takes a related UUID. Any other motive clears Glb_UUID_Rel_CFDI
                ' so a value left by an earlier cancellation is not carried into this one.
                If Glb_cMotivoCANC_CFDI = "01" Then
                    Glb_UUID_Rel_CFDI = Grid.Rows(row_index).Cells("ColUUID_RelCANC").Value.ToString().Trim
                    If Len(Trim(Glb_UUID_Rel_CFDI)) <= 0 Then
                        MsgBox("El UUID Relacionado del nuevo CFDI no es Valido para el motivo de Cancelacion 01 Comprobante Emitido con Errores con Relacion", vbExclamation, "Operacion Cancelada")
                        Exit Sub
                    End If

                Else
                    Glb_UUID_Rel_CFDI = ""
                End If

                If sUUID.TrimEnd.Trim.Length > 0 Then ''EL REGISTRO TIENE UUID JUGARLE A CANCELARLO 
                    If sAcuseCancel.TrimEnd.Trim.Length > 0 Then ''EL REGISTRO YA FUE CANCELADO ANTES
                        MsgBox("El documento seleccionado ya tiene una cancelacion fiscal, favor de revizar su informacion", vbExclamation, "Operacion Cancelada")
                        Exit Sub
                    Else
                        If MsgBox("Estas Seguro de querer Cancelar el Timbre Fiscal del Documento Seleccionado", vbYesNo, "Cancelar UUID") = vbYes Then
                            ' Receives the movement and UUID of the current row. Answering No
                            ' leaves everything unchanged.
                            Call CfdiTimbrar.CancelacionFiscalV4(False, cveDoctoCob.Trim(), sUUID)
                            Exit Sub
                        End If
                    End If
                Else
                    MsgBox("El documento seleccionado no tiene timbre fiscal, favor de revizar su informacion", vbExclamation, "Operacion Cancelada")
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Gets the stamped XML text for the current movement from DescargarXML and, if it is not
    ''' empty, offers to save it, suggesting the file name &lt;movement&gt;.xml.
    ''' </summary>
    Private Sub BtnXML_Click(sender As Object, e As EventArgs) Handles BtnXML.Click
        Dim cveDoctoCob As String
        ' A missing current row becomes -1, so the guard below skips everything.
        Dim row_index As Integer = If(Grid.CurrentRow Is Nothing, -1, Grid.CurrentRow.Index)
        If row_index >= 0 AndAlso Grid.Rows(row_index).Cells("ColMovimiento").Value IsNot Nothing Then
            Dim Movimiento As String = Grid.Rows(row_index).Cells("ColMovimiento").Value
            Dim Id_Cliente As String = Grid.Rows(row_index).Cells("ColId_Cliente").Value

            cveDoctoCob = Movimiento.Trim()
            Dim sBuff As String

            sBuff = CfdiTimbrar.DescargarXML(cveDoctoCob.Trim())
            If Len(sBuff) > 0 Then
                With SaveFileDialog1
                    .Reset()
                    .Filter = "Ficheros de texto (*.xml)|*.xml"
                    .FileName = cveDoctoCob.Trim & ".xml"
                    If .ShowDialog() = DialogResult.OK Then
                        ' WriteAllText is called with append set to True, so an existing file is
                        ' deleted first to make it hold only the new XML. When no file exists, the
                        ' same call creates it.
                        If My.Computer.FileSystem.FileExists(.FileName) Then
                            My.Computer.FileSystem.DeleteFile(.FileName)
                            My.Computer.FileSystem.WriteAllText(.FileName, sBuff, True)
                        Else
                            My.Computer.FileSystem.WriteAllText(.FileName, sBuff, True)
                        End If


                    End If
                End With
            End If
        End If
    End Sub

    Private Sub CboBancos_LostFocus(sender As Object, e As EventArgs) Handles CboBancos.LostFocus
        ' The bank RFC box is refreshed from the selected bank each time the combo loses focus.
        txtRfcBanco.Text = TraeRFCBanco(CboBancos.SelectedValue)
    End Sub

    ''' <summary>
    ''' Prints the payment report only for documents whose status lookup returns PAGO as the kind
    ''' and ACTUALIZAD as the status. Each row from SP_ReporteCFDI_33_C becomes a row in
    ''' dtRptCFDI_PAGO with a QR image and the company logo as bytes, and CFDI33_C.rpt is then bound
    ''' to that table. Any runtime error jumps to OcurrioError.
    ''' </summary>
    Private Sub BtnPDF_Click(sender As Object, e As EventArgs) Handles BtnPDF.Click
        On Error GoTo OcurrioError
        Dim row_index As Integer = Grid.CurrentRow.Index
        If row_index < 0 Then
            Exit Sub
        End If

        Dim Movimiento As String = Grid.Rows(row_index).Cells("ColMovimiento").Value
        Dim Id_Cliente As String = Grid.Rows(row_index).Cells("ColId_Cliente").Value

        ' Elements 1 and 2 are read below, so a shorter array raises an error that goes to the
        ' handler.
        Dim vRet As String() = DameEstatusCLI_EdoCta(Movimiento)
        Dim sEstatusDoc = vRet(1)
        Dim dr As SqlClient.SqlDataReader = Nothing

        ' A document whose kind is not PAGO is skipped silently. The kind is compared trimmed and
        ' upper-cased, unlike the exact status comparison below.
        If vRet(2).Trim.ToUpper() <> "PAGO" Then
            Exit Sub
        End If

        If sEstatusDoc = "ACTUALIZAD" Then

            dr = Conexiones.SP_ReporteCFDI_33_C(Movimiento)
            ' Clearing removes rows from the previously printed document.
            dtRptCFDI_PAGO.Rows.Clear()

            While dr.Read()

                Dim row As DataRow = dtRptCFDI_PAGO.NewRow
                row("versionCFDI") = dr("version_cfdi").ToString
                row("uuid") = dr("uuid").ToString
                row("fechatimbrado") = dr("fechatimbrado").ToString
                row("sellocfd") = dr("sellocfd").ToString
                row("sellosat") = dr("sellosat").ToString
                row("nocertificado") = dr("nocertificado").ToString
                row("nocertificadosat") = dr("nocertificadosat").ToString
                row("cadenasat") = dr("cadenasat").ToString
                row("nombreempresa") = dr("nombreempresa").ToString
                row("detalle1") = dr("detalle1").ToString
                row("telefonoempresa") = dr("telefonoempresa").ToString
                row("detalle2") = dr("detalle2").ToString
                row("rfcempresa") = dr("rfcempresa").ToString
                row("lugarexpedicion") = dr("lugarexpedicion").ToString
                row("regimenfiscal") = dr("regimenfiscal").ToString
                row("usocfdi") = dr("usocfdi").ToString
                row("metodopago") = dr("metodopago").ToString
                row("formapago") = dr("formapago").ToString
                row("noctapago") = dr("noctapago").ToString
                row("moneda") = dr("moneda").ToString
                row("tcambio") = dr("tcambio").ToString
                row("observaciones") = ""
                row("tipodocto") = dr("tipodocto").ToString
                row("seriefiscal") = dr("seriefiscal").ToString
                row("folio") = dr("folio").ToString
                ' fecha keeps the time, while OperacionBanco uses the abbreviated month name of
                ' the current culture.
                row("fecha") = Format(dr("fecha"), "dd/MM/yyyy HH:mm:ss")
                row("movimiento") = Movimiento
                row("id_cliente") = dr("id_cliente").ToString
                row("nombre") = dr("nombre").ToString
                row("regimen_cliente") = dr("cli_RegimenFiscal").ToString
                row("rfc") = dr("rfc").ToString
                row("direccion") = dr("direccion").ToString
                row("entrecalles") = dr("entrecalles").ToString
                row("colonia") = dr("colonia").ToString
                row("ciudad") = dr("ciudad").ToString
                row("edo") = dr("edo").ToString
                row("pais") = dr("pais").ToString
                row("cp") = dr("cp").ToString
                row("bancoEmisor") = dr("BancoOrigen").ToString
                row("rfcbancoE") = dr("RfcBancoOrigen").ToString
                row("CtaEmisor") = dr("NoCtaPago").ToString
                row("bancoReceptor") = dr("BancoDestino").ToString
                row("rfcbancoR") = dr("RfcBancoDestino").ToString
                row("CtaReceptor") = dr("CtaDestino").ToString
                row("OperacionBanco") = Format(dr("fechapago"), "dd/MMM/yyyy")
                row("c_claveprodserv") = dr("c_claveprodserv").ToString
                row("c_claveunidad") = dr("c_claveunidad").ToString

                row("descripcion") = dr("descripcion").ToString
                row("cantidad") = dr("cantidad").ToString
                ' precioventa and importeart both take the importe column.
                row("precioventa") = dr("importe").ToString
                row("importeart") = dr("importe").ToString
                row("total") = dr("total").ToString

                row("uuid_Fact") = dr("uuid_Fact").ToString
                row("seriefolio_Fact") = dr("SerieFolio_Fact").ToString
                row("c_MetodoPago_Fact") = dr("metodoDePago_Fact").ToString()
                ' These columns are copied without ToString, so DBNull reaches the table as
                ' DBNull. The ToString columns turn DBNull into empty text.
                row("numParcialidad") = dr("numParcialidad")
                row("total_Fact") = dr("total_Fact")
                row("saldoAnt_Fact") = dr("saldoant_Fact")
                row("saldoAct_Fact") = dr("saldoact_Fact")
                row("MontoPago_Fact") = dr("abono_Fact")

                row("Cfdi_TipoRelacion") = dr("Cfdi_TipoRelacion").ToString
                row("CFDI_Rel") = dr("CFDI_Relacionados").ToString


                Dim cbb As String = ""

                Dim ImporteConLetra As String = ""

                ' NumeroaPesos gets the row's total and currency code, and its trimmed text is
                ' stored in ImporteconLetra.
                ImporteConLetra = NumeroaPesos(dr("total"), dr("c_Moneda").ToString())
                ''GENERAR IMAGEN PARA SELLO QR
                row("ImporteconLetra") = ImporteConLetra.Trim()
                cbb = dr("cbb").ToString()

                ' The previous image is kept and disposed only after the PictureBox shows the new
                ' QR. This avoids leaving a bitmap undisposed for each row without disposing an
                ' image that is still displayed.
                Dim imgAnterior As System.Drawing.Image = imgQR.Image
                imgQR.Image = GeneraQR(cbb)
                If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
                ' The QR is stored as bytes so the report can read it from a table column.
                row("qr") = imgToByteConverter(imgQR.Image)

                ''imagen de logo de la empresa
                row("logo") = imgToByteConverter(My.Forms.MdiPrincipal.PicLogo.Image)

                dtRptCFDI_PAGO.Rows.Add(row)
            End While
            ' This closes the reader on the normal path, and the handler closes it on the error
            ' path.
            dr.Close()
        Else
            MsgBox("El registro no presenta un estatus Actualizado, imposible generar impresion", vbInformation, "Impresion de Registro Cobranza")
            Exit Sub
        End If

        ' With an ACTUALIZAD status and no rows from the procedure, the report still opens with an
        ' empty table.
        Dim myFrm As New FrmReporte
        NombreReporteCrystal = "CFDI33_C.rpt"
        Reporte.Load(IO.Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
        Reporte.SetDataSource(dtRptCFDI_PAGO)

        myFrm.Visor.ReportSource = Reporte
        myFrm.WindowState = FormWindowState.Maximized
        myFrm.Show()
        ' Exit Sub keeps the normal path from falling into the error handler.
        Exit Sub
OcurrioError:
        MsgBox(Err.Description, vbExclamation, "Error al intentar generar el reporte")
        ' dr starts as Nothing, so an error before the procedure call skips the close.
        If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
    End Sub


    ''' <summary>
    ''' Requires a client, then opens frmSelCFDiaRelacionar modally, preset to that client, branch,
    ''' currency and document type FACTURA. If the dialog leaves a UUID in Glb_sUUIDRel, a row with
    ''' this movement, the chosen document and its UUID is added to dtRelCfdi.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        If Len(Trim(TxtCliente.Text)) <= 0 Then
            MsgBox("Debes Especificar el Cliente ", vbExclamation, "Cliente no valido")
            Exit Sub
        End If
        With frmSelCFDiaRelacionar
            .txtId_Cliente.Text = TxtCliente.Text
            .cboSucursal.Text = cboSucursal.Text
            .txtId_Cliente.Text = TxtCliente.Text
            .txtMonedaDefault.Text = CboMoneda.SelectedValue
            .txtSucursalDefault.Text = cboSucursal.SelectedValue
            .txtTipoDoctoDefault.Text = "FACTURA"
            .ShowDialog()
        End With
        If Len(Trim(Glb_sUUIDRel)) > 0 Then
            ' The positional indexes 0 to 2 must follow dtRelCfdi's column order: movement,
            ' related document, related UUID.
            Dim rowTemp As DataRow = dtRelCfdi.NewRow
            rowTemp(0) = txtMovimiento.Text
            rowTemp(1) = Glb_sCveDocumentoFacturaRel
            rowTemp(2) = Glb_sUUIDRel
            dtRelCfdi.Rows.Add(rowTemp)
            ' The list shows Cve_Documento_Rel and holds UUID_Rel as its value.
            listCfdiRelacionados.DataSource = dtRelCfdi
            listCfdiRelacionados.DisplayMember = "Cve_Documento_Rel"
            listCfdiRelacionados.ValueMember = "UUID_Rel"
        End If
    End Sub

    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        If listCfdiRelacionados.Items.Count > 0 Then
            ' The list is bound to dtRelCfdi, so the selected index matches the table row removed.
            dtRelCfdi.Rows.RemoveAt(listCfdiRelacionados.SelectedIndex)
            listCfdiRelacionados.DataSource = dtRelCfdi
        End If
    End Sub


    ''' <summary>
    ''' Emails only stamped documents with ACTUALIZAD status. FrmSelContactos opens for the row's
    ''' client, and EnviarPago runs only when at least one contact was chosen.
    ''' </summary>
    Private Sub cmdEnviarEmailContactos_Click(sender As Object, e As EventArgs) Handles cmdEnviarEmailContactos.Click
        If SinRenglonValido("ColMovimiento") Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbInformation, "Celda Invalida")
            Return
        End If
        ' MovimientoCob is form-level and is set before EnviarPago runs.
        MovimientoCob = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColMovimiento").Value.ToString

        Dim vRet As String() = DameEstatusCLI_EdoCta(MovimientoCob)
        Dim Id_Cliente = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColId_Cliente").Value.ToString

        ' The status is compared trimmed and upper-cased.
        If vRet(1).Trim.ToUpper() = "ACTUALIZAD" Then
            If Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColUUID").Value.ToString <> "" Then
                FrmSelContactos.txtCodigoCliProv.Text = Id_Cliente.ToString.Trim
                FrmSelContactos.chkTipo.Checked = True
                FrmSelContactos.ShowDialog()
                If Glb_ContactosEmail.Count > 0 Then
                    EnviarPago()
                End If
                ' The cursor is reset after the dialog and any send, whether or not contacts were
                ' chosen.
                Me.Cursor = Cursors.Default
            Else
                MsgBox("Solo se pueden enviar Complementos timbrados.", vbInformation, "Error")
            End If
        Else
            MsgBox("Solo se pueden enviar Complementos con estatus ACTUALIZAD.", vbInformation, "Error")
        End If
    End Sub

End Class
