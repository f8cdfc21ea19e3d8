' Drives the verification and capture tabs of an expense-request form. Viewing a verification row
' parses its stored CFDI XML into text boxes and the dgvConceptos and dgvImpuestos grids, or shows
' a notice for non-deductible or bank-deposit rows. Approving or rejecting a row sets the
' form-level estatusverificacion, writes it with ActualizaRegistroGastodet, reloads the grid with
' RellenaGridVerificar and recomputes totals with Sum_dgvVerificagasto. Capture validates amount,
' exchange rate, concept and, for expense requests, the destination account before
' COMP_SP_Inserta_Gasto, passing the charge account through the form-level ctaCargo. Other
' handlers recompute the proof total and open the edit dialog for proofs not yet approved.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Xml
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports Azure.Storage.Blobs
Partial Public Class SolicitudDeGastos
    Inherits Form

    ''' <summary>
    ''' Branches on the selected row: Col_EsXML_VRF "1" means Col_XML_VRF holds invoice XML, a
    ''' GASTOS NO DEDUCIBLES type only shows a notice, and any other row treats Col_XML_VRF as a
    ''' deposit reference. LimpiarVerificacion runs first so a previously viewed row leaves nothing
    ''' behind.
    ''' </summary>
    Private Sub btnVerRegistro_Click(sender As Object, e As EventArgs) Handles btnVerRegistro.Click
        LimpiarVerificacion()
        If dgvVerificacion.CurrentCell Is Nothing Then Exit Sub
        If Trim(dgvVerificacion.Rows(dgvVerificacion.CurrentCell.RowIndex).Cells("Col_EsXML_VRF").Value.ToString) = "1" Then
            Dim textoXml As String
            ' The stored text has no XML declaration, so one is prepended before LoadXml; a parse
            ' failure goes to the outer Catch and is shown as a message.
            textoXml = "<?xml version='1.0' encoding='UTF-8'?>" & Trim((dgvVerificacion.Rows(dgvVerificacion.CurrentCell.RowIndex).Cells("Col_XML_VRF").Value.ToString))

            ' Cleared before parsing so items from the previous invoice do not pile up;
            ' dgvImpuestos is cleared later, just before the tax loop.
            dgvConceptos.Rows.Clear()
            Try
                Dim doc As New XmlDocument
                doc.LoadXml(textoXml)

                'Comprobante
                Dim nodeList As XmlNodeList = doc.GetElementsByTagName("cfdi:Comprobante")
                For Each elem As XmlNode In nodeList

                    ' Folio is optional: when absent GetNamedItem returns Nothing, the resulting
                    ' exception is swallowed and txtVfolio keeps its current text.
                    Try
                        txtVfolio.Text = elem.Attributes.GetNamedItem("Folio").InnerText
                    Catch

                    End Try
                    ' A missing Descuento attribute is shown as "0.00".
                    Try
                        txtDescuento_VRF.Text = elem.Attributes.GetNamedItem("Descuento").InnerText
                    Catch ex As Exception
                        txtDescuento_VRF.Text = "0.00"
                    End Try

                    ' Total and SubTotal are not guarded; if either is missing the exception
                    ' reaches the outer Catch and issuer, items and taxes are not loaded.
                    txtvTotal.Text = elem.Attributes.GetNamedItem("Total").InnerText
                    txtVSubtotal.Text = elem.Attributes.GetNamedItem("SubTotal").InnerText

                    Dim fechaFactura As Date
                    ' The attribute is an ISO-style timestamp parsed with the current culture and
                    ' redisplayed as day/month/year.
                    fechaFactura = Convert.ToDateTime(elem.Attributes.GetNamedItem("Fecha").InnerText)
                    Dim formatoFecha As String = "dd/MM/yyyy"
                    txtVFecha.Text = fechaFactura.ToString(formatoFecha)
                Next
                'Factura Emisora
                nodeList = doc.GetElementsByTagName("cfdi:Emisor")
                ' If several elements match, each overwrites the text boxes, so the last one is
                ' shown.
                For Each elem As XmlNode In nodeList
                    txtVENombre.Text = elem.Attributes.GetNamedItem("Nombre").InnerText
                    txtVERFC.Text = elem.Attributes.GetNamedItem("Rfc").InnerText
                Next
                'Factura Para
                nodeList = doc.GetElementsByTagName("cfdi:Receptor")
                For Each elem As XmlNode In nodeList
                    Dim RFCRece As String = elem.Attributes.GetNamedItem("Rfc").InnerText
                    txtFacturaPara.Text = elem.Attributes.GetNamedItem("Nombre").InnerText
                Next
                nodeList = doc.GetElementsByTagName("cfdi:Conceptos")
                For Each elem As XmlNode In nodeList
                    ' Each child element of cfdi:Conceptos becomes one grid row; GetAttribute
                    ' returns an empty string for a missing attribute, so absent fields show blank
                    ' instead of throwing.
                    For Each child As XmlElement In elem
                        dgvConceptos.Rows.Add()
                        dgvConceptos.Rows(dgvConceptos.RowCount - 1).Cells("ColDescripcion").Value = Trim(child.GetAttribute("Descripcion"))
                        dgvConceptos.Rows(dgvConceptos.RowCount - 1).Cells("ColValUnitario").Value = Trim(child.GetAttribute("ValorUnitario"))
                        dgvConceptos.Rows(dgvConceptos.RowCount - 1).Cells("ColCantidad").Value = Trim(child.GetAttribute("Cantidad"))
                        dgvConceptos.Rows(dgvConceptos.RowCount - 1).Cells("ColImporte").Value = Trim(child.GetAttribute("Importe"))
                    Next
                Next
                ' GetElementsByTagName returns every cfdi:Impuestos element at any depth, and each
                ' match's tax lines are added to the grid.
                nodeList = doc.GetElementsByTagName("cfdi:Impuestos")
                dgvImpuestos.Rows.Clear()
                Dim porcenImp As Decimal = 0
                Dim TipoImp As String = ""
                Dim NomImp As String = ""
                For Each elem As XmlNode In nodeList
                    Try
                        ' If a matched element lacks TotalImpuestosTrasladados, the Catch skips
                        ' all tax lines under that element.
                        lblTotalImpuestos.Text = elem.Attributes.GetNamedItem("TotalImpuestosTrasladados").InnerText

                        nodeList = elem.ChildNodes
                        ' Walks two levels: each child of Impuestos is a group element whose own
                        ' element children are individual tax lines carrying Impuesto, TasaOCuota
                        ' and Importe.
                        For Each item In nodeList
                            For Each child As XmlElement In item
                                Try
                                    '001 es ISR, 002 es IVA, 003 es IEPS 
                                    TipoImp = Trim(child.Attributes.GetNamedItem("Impuesto").InnerText)
                                    ' The rate text converts implicitly to Decimal, e.g.
                                    ' "0.160000" becomes 0.16; non-numeric text throws and only
                                    ' that tax line is skipped.
                                    porcenImp = Trim(child.Attributes.GetNamedItem("TasaOCuota").InnerText)
                                    Select Case TipoImp
                                        Case "001"
                                            NomImp = "ISR "
                                        Case "002"
                                            NomImp = "IVA "
                                        Case "003"
                                            NomImp = "IEPS "
                                    End Select
                                    If porcenImp = 0 Then
                                        NomImp = NomImp + "0%"
                                    Else
                                        ' The rate is shown as a whole percentage: 0.16 * 100 = 16
                                        ' gives "IVA 16%", 0.08 gives "IVA 8%", and
                                        ' Convert.ToInt32 rounds fractional results such as 5.3 to
                                        ' 5.
                                        NomImp = NomImp & Convert.ToInt32(porcenImp * 100) & "%"
                                    End If

                                    dgvImpuestos.Rows.Add()
                                    dgvImpuestos.Rows(dgvImpuestos.RowCount - 1).Cells("Col_Descripcion_Imp").Value = NomImp
                                    dgvImpuestos.Rows(dgvImpuestos.RowCount - 1).Cells("Col_Cuota_imp").Value = porcenImp
                                    dgvImpuestos.Rows(dgvImpuestos.RowCount - 1).Cells("Col_Importe_imp").Value = Trim(child.Attributes.GetNamedItem("Importe").InnerText)
                                Catch ex As Exception
                                End Try
                            Next
                        Next
                    Catch ex As Exception
                    End Try
                Next
                ' Local taxes from the implocal complement: each child element gives one row with
                ' its name, rate and amount, blank where an attribute is missing.
                nodeList = doc.GetElementsByTagName("implocal:ImpuestosLocales")
                For Each elem As XmlNode In nodeList
                    For Each child As XmlElement In elem
                        Try
                            dgvImpuestos.Rows.Add()
                            dgvImpuestos.Rows(dgvImpuestos.RowCount - 1).Cells("Col_Descripcion_Imp").Value = Trim(child.GetAttribute("ImpLocTrasladado"))
                            dgvImpuestos.Rows(dgvImpuestos.RowCount - 1).Cells("Col_Cuota_imp").Value = Trim(child.GetAttribute("TasadeTraslado"))
                            dgvImpuestos.Rows(dgvImpuestos.RowCount - 1).Cells("Col_Importe_imp").Value = Trim(child.GetAttribute("Importe"))

                        Catch ex As Exception
                        End Try
                    Next
                Next

            Catch ex As Exception
                ' Values filled before the failing step stay on screen; only the exception text is
                ' reported.
                MsgBox(ex.Message)
            End Try
            '-----------------------------
        ElseIf Trim(dgvVerificacion.Rows(dgvVerificacion.CurrentCell.RowIndex).Cells("Col_TipoGasto_VRF").Value.ToString) = "GASTOS NO DEDUCIBLES" Then
            MsgBox("Esta comprobación es un GASTOS NO DEDUCIBLES, no hay más información que mostrar.", vbInformation, "GASTOS NO DEDUCIBLES")

        Else
            Dim referenciaDeposito As String
            ' For rows that are neither XML nor non-deductible, Col_XML_VRF carries the bank
            ' deposit reference the user must check.
            referenciaDeposito = Trim((dgvVerificacion.Rows(dgvVerificacion.CurrentCell.RowIndex).Cells("Col_XML_VRF").Value.ToString))
            MsgBox("Para verificar este registro debe comprobar un depósito bancario con referencia " & referenciaDeposito, vbInformation, "Depósito bancario ")
        End If
    End Sub

    ''' <summary>
    ''' Toggles the selected row: APROBADO becomes RECHAZADO, and POR VERIFICAR or any other status
    ''' becomes APROBADO. Requests whose txtEstatusSolicitud_VRF reads FINALIZADA cannot change, and
    ''' totals are recomputed after each change.
    ''' </summary>
    Private Sub btnCambiarEstatus_Click(sender As Object, e As EventArgs) Handles btnCambiarEstatus.Click
        If dgvVerificacion.CurrentCell Is Nothing Then Exit Sub
        Dim solicitud As String = txtSolicitud_VRF.Text
        ' Col_Renglon_VRF identifies the detail line within the request that
        ' ActualizaRegistroGastodet updates.
        Dim renglonSel As Integer = dgvVerificacion.Rows(dgvVerificacion.CurrentCell.RowIndex).Cells("Col_Renglon_VRF").Value.ToString
        Dim estatusRenglon As String = Trim(dgvVerificacion.Rows(dgvVerificacion.CurrentCell.RowIndex).Cells("Col_Estatus_VRF").Value.ToString)

        If txtEstatusSolicitud_VRF.Text <> "FINALIZADA" Then
            If estatusRenglon = "POR VERIFICAR" Then
                Call GastoComprobado(solicitud, renglonSel)
                Call Sum_dgvVerificagasto()
            ElseIf estatusRenglon = "APROBADO" Then
                estatusverificacion = "RECHAZADO"
                ActualizaRegistroGastodet(solicitud, renglonSel, estatusverificacion)
                ' The grid is reloaded before the status check, so the confirmation reflects the
                ' stored value for whichever row is current after the reload.
                RellenaGridVerificar(solicitud)
                Call Sum_dgvVerificagasto()
                If Trim(dgvVerificacion.Rows(dgvVerificacion.CurrentCell.RowIndex).Cells("Col_Estatus_VRF").Value.ToString) = "RECHAZADO" Then
                    MsgBox("Registro de la Solicitud " & solicitud & ", fue Rechazado", vbInformation, "Registro Rechazado")
                End If
            Else
                Call GastoComprobado(solicitud, renglonSel)
                Call Sum_dgvVerificagasto()
            End If
        Else
            MsgBox("No se puede modificar una solicitud que ya está finalizada.", vbInformation, "Información")
        End If
    End Sub
    ''' <summary>
    ''' Shares the approval path of both toggle branches: sets estatusverificacion to APROBADO,
    ''' writes it, reloads the grid and confirms only when the current row now reads APROBADO.
    ''' </summary>
    Private Sub GastoComprobado(Solicitud As String, renglon As Integer)
        estatusverificacion = "APROBADO"
        ActualizaRegistroGastodet(Solicitud, renglon, estatusverificacion)
        RellenaGridVerificar(Solicitud)
        If Trim(dgvVerificacion.Rows(dgvVerificacion.CurrentCell.RowIndex).Cells("Col_Estatus_VRF").Value.ToString) = "APROBADO" Then
            MsgBox("Registro de la Solicitud " & Solicitud & ", fue Aprobado", vbInformation, "Registro Aprobado")
        End If
    End Sub
    ''' <summary>
    ''' Reads comentarios for a request from Gastos over Glb_cnnServer, which must already be open.
    ''' No matching row returns "", several rows return the last one read, and any error closes the
    ''' reader, shows the message and returns "".
    ''' </summary>
    Private Function GetComentarios(sol As String) As String


        On Error GoTo L0
        Dim sqlLocalidad As String
        Dim daLocalidad As SqlDataAdapter
        Dim drLocalidad As SqlDataReader


        sqlLocalidad = "select comentarios from Gastos where Solicitud= @sol"
        Dim command1 As SqlCommand = New SqlCommand(sqlLocalidad, Glb_cnnServer)
        ' A Nothing argument is sent as an empty string, and the request number travels as a
        ' parameter rather than inside the SQL text.
        command1.Parameters.AddWithValue("@sol", If(sol, ""))
        Dim dr1 As SqlDataReader = command1.ExecuteReader()
        Dim comentarios As String = ""
        If dr1.HasRows = True Then
            While dr1.Read
                comentarios = Trim(dr1("comentarios"))
            End While
        End If
        ' The reader is closed before returning because an open reader blocks further commands on
        ' the same shared connection.
        dr1.Close()
        dr1 = Nothing
        Return comentarios

L0:
        If dr1 IsNot Nothing Then dr1.Close()
        dr1 = Nothing
        MsgBox(Err.Description, , "Error ( GetComentarios )")
        Return ""
    End Function
    ''' <summary>
    ''' Sets the toggle button to the action it will perform, matching btnCambiarEstatus_Click:
    ''' Rechazar for an approved row, Aprobar for any other status.
    ''' </summary>
    Private Sub dgvVerificagasto_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvVerificacion.CellClick
        Dim estatusver As String = UCase(Trim(dgvVerificacion.Rows(dgvVerificacion.CurrentCell.RowIndex).Cells("Col_Estatus_VRF").Value.ToString))
        If estatusver = "APROBADO" Then
            btnCambiarEstatus.Image = My.Resources._001_error
            btnCambiarEstatus.Text = "Rechazar"
        Else
            btnCambiarEstatus.Image = My.Resources._001_checked
            btnCambiarEstatus.Text = "Aprobar"
        End If
    End Sub

    Private Sub cmdRegSinFiltro_Click(sender As Object, e As EventArgs) Handles cmdRegSinFiltro.Click
        Dim IdSoliGt As Integer
        Dim fechaCap As String


        ' Empty text, exactly "0" or non-numeric text is rejected here before CDbl at the insert.
        If txtMonto.Text.Length = 0 Or txtMonto.Text = "0" OrElse Not IsNumeric(txtMonto.Text) Then
            MsgBox("El Monto no debe ser vacio o en cero ", vbInformation, "Monto Incorrecta")
            txtMonto.Focus()
            Cursor = Cursors.Default
            Exit Sub
        End If
        ' An empty or "0" exchange rate is rejected; its text is passed to the insert without
        ' numeric conversion.
        If txtTcambio.Text.Length = 0 Or txtTcambio.Text = "0" Then
            MsgBox("La Tasa de cambio no debe ser vacio o en cero ", vbInformation, "Tasa de Cambio Incorrecta")
            txtTcambio.Focus()
            Cursor = Cursors.Default
            Exit Sub
        End If
        If TxtConcepto.Text.Length = 0 Then
            MsgBox("El Concepto no debe ser vacio", vbInformation, "Concepto Incorrecta")
            TxtConcepto.Focus()
            Cursor = Cursors.Default
            Exit Sub
        End If

        'Caja Chica
        If CmbTpoGastoSol.Text = "CAJA CHICA" Then
            ctaCargo = CmbSolicitaGasto.SelectedValue.ToString
            IdSoliGt = NetVariables.Glb_Id_Empleado
        Else
            ctaCargo = "1105.01." & CmbSolicitaGasto.SelectedValue.ToString
            IdSoliGt = CmbSolicitaGasto.SelectedValue
        End If

        Dim cuenta_destino As String = ""
        Dim beneficiario_dest As String = ""
        Dim banco_dest As String = ""
        ' Destination CLABE and holder are required only for SOLICITUD DE GASTOS; the bank name is
        ' optional, and other types send empty strings.
        If UCase(Trim(CmbTpoGastoSol.Text)) = "SOLICITUD DE GASTOS" Then
            cuenta_destino = Trim(CmbClabeDestino.Text)
            beneficiario_dest = Trim(txtTitularDestino.Text)
            banco_dest = Trim(txtBancoDestino.Text)
            If cuenta_destino.Length = 0 Then
                MsgBox("Debe indicar la CLABE de la cuenta destino para la solicitud de gastos.", vbInformation, "Cuenta destino requerida")
                CmbClabeDestino.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If
            ' Valida CLABE interbancaria: 18 digitos numericos con digito de control correcto.
            If Not ClabeValida(cuenta_destino) Then
                MsgBox("La CLABE no es valida: debe tener 18 digitos numericos y digito de control correcto." & vbCrLf & vbCrLf & _
                       "REVISELA con cuidado; un error en la captura es responsabilidad de quien la registra.", _
                       MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "CLABE invalida")
                CmbClabeDestino.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If
            If beneficiario_dest.Length = 0 Then
                MsgBox("Debe indicar el titular de la cuenta destino.", vbInformation, "Titular requerido")
                txtTitularDestino.Focus()
                Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        ' Formatted as yyyy-MM-dd so the stored date does not depend on the user's culture.
        fechaCap = DpFecha.Value.ToString("yyyy-MM-dd")


        ' CDbl cannot fail here because IsNumeric already accepted the amount text.
        Call COMP_SP_Inserta_Gasto(NetVariables.Glb_Id_Empresa, CmbSucursal.Text, IdSoliGt, CmbSolicitaGasto.Text, CDbl(txtMonto.Text), TxtConcepto.Text, txtComentarios.Text, CmbMoneda.Text, txtTcambio.Text, NetVariables.Glb_Usuario, CmbTpoGastoSol.Text, ctaCargo, NetVariables.Glb_Id_Empleado, fechaCap, cuenta_destino, beneficiario_dest, banco_dest, Nothing, Nothing)

        ' ctaCargo is form-level, so it is cleared to keep the next insert from reusing this
        ' account.
        ctaCargo = ""

    End Sub
    ''' <summary>
    ''' Approves every line of the request at once, copies the approved amount into the verified box
    ''' and reloads the grid.
    ''' </summary>
    Private Sub btnAprobarTodo_Click(sender As Object, e As EventArgs) Handles btnAprobarTodo.Click
        Dim solicitud As String = txtSolicitud_VRF.Text
        Call ActualizaRegistroGastodetPorComleto(solicitud)
        MsgBox("La solcitud " & solicitud & " Fue Aprobada por completo", vbInformation, "Tasa de Cambio Incorrecta")
        txtComprobado_VRF.Text = txtAprobado_VRF.Text
        RellenaGridVerificar(solicitud)

    End Sub
    ''' <summary>
    ''' Reloads the expense types for the requester of Grid's current row; it differs from
    ''' RdoGtsOperacion_CheckedChanged only in passing False as the third argument.
    ''' </summary>
    Private Sub RdoGtsUsuario_CheckedChanged(sender As Object, e As EventArgs) Handles RdoGtsUsuario.CheckedChanged
        If RdoGtsUsuario.Checked <> False Then
            If Grid.Rows.Count > 0 Then
                CargaTipoGasto(CmbTipoGasto, UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_IdSolicitante").Value.ToString)), False, UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_IdSolicitante").Value.ToString)))
            End If
        End If
    End Sub
    Private Sub RdoGtsOperacion_CheckedChanged(sender As Object, e As EventArgs) Handles RdoGtsOperacion.CheckedChanged
        If RdoGtsOperacion.Checked <> False Then
            If Grid.Rows.Count > 0 Then
                CargaTipoGasto(CmbTipoGasto, UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_IdSolicitante").Value.ToString)), True, UCase(Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_IdSolicitante").Value.ToString)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each of the three amount boxes recomputes the proof total when focus leaves it.
    ''' </summary>
    Private Sub txtIVA8_Leave(sender As Object, e As EventArgs) Handles txtIVA8.Leave
        Call ImpuestoMasSubtotal()
    End Sub
    Private Sub txtIVA16_Leave(sender As Object, e As EventArgs) Handles txtIVA16.Leave
        Call ImpuestoMasSubtotal()
    End Sub
    Private Sub txtSubtotalACompo_Leave(sender As Object, e As EventArgs) Handles txtSubtotalACompo.Leave
        Call ImpuestoMasSubtotal()
    End Sub
    ''' <summary>
    ''' Total equals subtotal plus IVA 16% plus IVA 8%, each rounded to two decimals first; e.g.
    ''' 1000 + 160 + 0 gives "1,160.00" with culture-dependent separators. A box that fails to parse
    ''' is reset to "0" after a warning so CDec can proceed, and the L0 handler covers any remaining
    ''' conversion error.
    ''' </summary>
    Private Sub ImpuestoMasSubtotal()

        On Error GoTo L0
        Dim conversionNumeros As Decimal
        Dim subImpTotal As Decimal

        If Decimal.TryParse(txtIVA8.Text, conversionNumeros) = False Then
            MsgBox("El IVA al 8% no debe estar vacío.", vbCritical, "Error Numérico")
            txtIVA8.Text = "0"
        End If
        If Decimal.TryParse(txtSubtotalACompo.Text, conversionNumeros) = False Then
            MsgBox("El Subtotal no debe estar vacío.", vbCritical, "Error Numérico")
            txtSubtotalACompo.Text = "0"
        End If
        If Decimal.TryParse(txtIVA16.Text, conversionNumeros) = False Then
            MsgBox("El IVA al 16% no debe estar vacío.", vbCritical, "Error Numérico")
            txtIVA16.Text = "0"
        End If

        subImpTotal = Math.Round(CDec(txtSubtotalACompo.Text), 2) + Math.Round(CDec(txtIVA16.Text), 2) + Math.Round(CDec(txtIVA8.Text), 2)
        txtTotalAComp.Text = subImpTotal.ToString("N2")
        Exit Sub
L0:
        MsgBox("El Subtotal o el impuesto no pueden  estar vacíos, favor de colocar un  cero ", vbInformation, "Error")
    End Sub
    ''' <summary>
    ''' Only proofs with status other than APROBADO can be edited: the dialog is pre-filled from the
    ''' current row, shown modally, and the grid reloads afterward to show its changes.
    ''' </summary>
    Private Sub BtnModificarGasto_Click(sender As Object, e As EventArgs) Handles BtnModificarGasto.Click
        If dgvComprobante.Rows.Count > 0 Then
            Dim estatus As String = UCase(Trim(dgvComprobante.Rows(dgvComprobante.CurrentCell.RowIndex).Cells("Col_EstatusComp").Value.ToString))
            If estatus <> "APROBADO" Then

                frmModificaComprobacionGasto.txtSolicitud.Text = txtCompSolicitud.Text
                frmModificaComprobacionGasto.txtRenglon.Text = Trim(dgvComprobante.Rows(dgvComprobante.CurrentCell.RowIndex).Cells("Col_Renglon").Value.ToString)
                frmModificaComprobacionGasto.txtIVA8.Text = Trim(dgvComprobante.Rows(dgvComprobante.CurrentCell.RowIndex).Cells("Col_Iva8").Value.ToString)
                frmModificaComprobacionGasto.txtIVA16.Text = Trim(dgvComprobante.Rows(dgvComprobante.CurrentCell.RowIndex).Cells("Col_Iva16").Value.ToString)
                frmModificaComprobacionGasto.txtSubtotalACompo.Text = Trim(dgvComprobante.Rows(dgvComprobante.CurrentCell.RowIndex).Cells("Col_subtotal").Value.ToString)
                frmModificaComprobacionGasto.txtTotalAComp.Text = Trim(dgvComprobante.Rows(dgvComprobante.CurrentCell.RowIndex).Cells("Col_Total").Value.ToString)

                frmModificaComprobacionGasto.ShowDialog()
                Call RellenaGridComprobante(txtCompSolicitud.Text)
            Else
                MsgBox("Solo se puede modificar comprobaciones con estatus diferente al de APROBADO.", vbInformation, "Información")
            End If
        Else
            MsgBox("No existen comprobaciones que pueda modificar.", vbInformation, "Información")
        End If
    End Sub
    ''' <summary>
    ''' Enables or disables the request header fields together, so callers lock or unlock the header
    ''' with a single flag.
    ''' </summary>
    Private Sub AccionSolicitud(band As Boolean)
        CmbEmpresa.Enabled = band
        CmbSucursal.Enabled = band
        CmbTpoGastoSol.Enabled = band
        CmbSolicitaGasto.Enabled = band
        CmbMoneda.Enabled = band
        DpFecha.Enabled = band
        TxtConcepto.Enabled = band
        DpFechaSalida.Enabled = band
        DpFechaRetorno.Enabled = band
    End Sub
End Class
