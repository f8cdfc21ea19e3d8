' Shows one credit note of series NCA or NCR from Cliedocta, read-only, together with its
' customer's name, status and balances. On load the branch, seller, document-type and currency
' combos are filled, then consultar reads the key from TxtRecibeMov. TraerDatos runs the query
' built by EstableceSql and copies the row into the controls, and CargaDatosCliente then adds the
' customer data. AccionNotasC holds the mode: capture checks and customer lookups act only in
' modes 1 or 2. iOpcEx1 stops recalculation and combo-driven updates while stored values are being
' loaded.
Imports System.Data.SqlClient

Public Class frmSelVistaCliedocta

    Private Sub Reset()

        ' Returns the capture fields to their blank state: today's date, empty texts, zero
        ' balances and amounts, pesos at an exchange rate of 1.
        DpFecha.Value = Format(Date.Today, "dd/MM/yyyy")
        txtCliente.Focus()
        txtCliente.Text = ""
        txtNombreCliente.Text = ""
        TxtConcepto.Text = ""
        TxtFolioMovimiento.Text = ""
        TxtEstatusCliente.Text = ""
        TxtReferencia.Text = ""

        ' Val(0) stores the text "0" in each balance box, so they show zero rather than blank.
        TxtSaldoActual.Text = Val(0)
        TxtSaldoNormal.Text = Val(0)
        TxtSaldoVencido.Text = Val(0)
        TxtSaldoPorAplicar.Text = Val(0)

        txtImporte.Text = Val(0)
        TxtImpIva.Text = Val(0)
        txtTotal.Text = Val(0)

        CboMoneda.Text = "Pesos"
        txtTipoCambio.Text = CDbl("1.0")

    End Sub

    Dim Estatuscve_documento As String
    Dim NumDocto As String
    Dim iPlazo As Integer = 0

    ''' <summary>
    ''' Mode flag. consultar sets 3, accept and cancel set 0, and validation, customer lookup and
    ''' the reference button act only on 1 or 2.
    ''' </summary>
    Dim AccionNotasC As Integer
    Dim AccionNotasCDet As Integer
    Dim Transa As SqlTransaction
    Dim dtDatosCredido As New DataTable("DatosCredito")
    Dim dtDetallePedidoVta As New DataTable("DetallePedidoVta")

    Dim RowTemDetalle As DataRow
    Dim rowTempCredito As DataRow
    Dim iOpGpoCredito As Integer = 0
    ''' <summary>
    ''' Set to 0 while TraerDatos fills the controls, so txtImporte's TextChanged does not recompute
    ''' IVA and CargaDatosCliente does not replace the stored seller. It is 1 otherwise.
    ''' </summary>
    Dim iOpcEx1 As Integer = 0
    Dim iPrecioxCliente As Integer = 0
    Dim sEstatusAutorizacion As Integer = 0
    Dim sConceptoAutorizacion As String = ""

    Dim iTienePrecioAutorizado As Integer = 0

    ''' <summary>
    ''' One-shot permit read by SSTab_Selecting; each allowed tab change sets it back to 0.
    ''' </summary>
    Private iSelectTab As Integer

    Private sCve_Documento As String
    Private sPoliza As String
    Private sEstatus As String

    Private sTipoDocto As String
    Private sAutorizado As String = ""
    Private sAccion As String = ""

    Private Sub frmSelVistaCliedocta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pubRellenarCboSucursales(cboSucursal, Glb_Id_Empresa, {Glb_GrupoUsuario, False, ""})
        pubRellenarCbos(CboVendedor, "vendedores", "id_vendedor", "Nombre", False, True)

        ' Set before the combos are initialised, so the document-type change handler may copy the
        ' serie.
        iOpcEx1 = 1
        If CmbTipoDocumento.Items.Count > 0 Then
            CmbTipoDocumento.SelectedIndex = 0
            txtSerie.Text = CmbTipoDocumento.SelectedValue
        End If

        ' Default IVA percentage; CalcularTotalArticulo divides it by 100.
        CboIVA.Text = 16

        ' These defaults apply until consultar overwrites them with the stored document's branch
        ' and currency.
        cboSucursal.SelectedIndex = 0
        CboMoneda.SelectedIndex = 0

        consultar()
    End Sub

    Private Sub frmSelVistaCliedocta_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Any error from the resize is ignored. The 40 pixels leave a margin between the tab
        ' control and the action frame.
        On Error Resume Next
        SSTab.Height = Me.Height - FrameAcciones.Height - 40
    End Sub

    Private Sub ActivaControles()
        ' Only mode 1 unlocks input. Folio, IVA amount and total stay locked because the folio is
        ' not typed and the other two come from CalcularTotalArticulo.
        If AccionNotasC = 1 Then
            cboSucursal.Enabled = True
            CmbTipoDocumento.Enabled = True
            CboMoneda.Enabled = True
            txtTipoCambio.Enabled = True
            CboIVA.Enabled = True
            DpFecha.Enabled = True
            TxtFolioMovimiento.Enabled = False
            txtCliente.Enabled = True
            BtnBuscarCliente.Enabled = True
            TxtConcepto.Enabled = True
            txtImporte.Enabled = True
            TxtImpIva.Enabled = False
            txtTotal.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Locks every input, including TxtReferencia, which ActivaControles never unlocks; the
    ''' reference is filled only by btnAplicarA.
    ''' </summary>
    Private Sub DesActivaControles()

        cboSucursal.Enabled = False
        CmbTipoDocumento.Enabled = False
        CboMoneda.Enabled = False
        txtTipoCambio.Enabled = False
        CboIVA.Enabled = False
        DpFecha.Enabled = False
        TxtFolioMovimiento.Enabled = False
        txtCliente.Enabled = False
        BtnBuscarCliente.Enabled = False
        TxtReferencia.Enabled = False
        TxtConcepto.Enabled = False
        txtImporte.Enabled = False
        TxtImpIva.Enabled = False
        txtTotal.Enabled = False

    End Sub

    ''' <summary>
    ''' iOpc is not read. The query returns one document by company and key, with customer name and
    ''' document type joined in. Coalesce turns null texts (action, authorisation, UUID,
    ''' cancellation receipt, policies) into empty strings.
    ''' </summary>
    Private Function EstableceSql(ByVal iOpc As Integer) As String
        Dim sSql As String = ""

        sSql = sSql & " Select Coalesce(Doc.TempAccion,'') as Accion,Coalesce(Doc.TempAutorizado,'') as Autorizado,doc.id_Sucursal,cve_documento,Doc.Fecha,t.tipo,Doc.sEstatus AS ESTATUS,Doc.Referencia, "
        sSql = sSql & " doc.serie,doc.numero as Folio ,Doc.Id_Cliente,C.NOMBRE as NombreCliente,doc.id_vendedor,"
        sSql = sSql & " Concepto, doc.moneda, doc.tcambio, doc.importe, doc.iva, doc.total, doc.saldodocto,coalesce(cfdi_uuid,'') as cfdi_uuid,coalesce(cfdi_canc_acuse,'') as cfdi_canc_acuse,"
        sSql = sSql & " Coalesce(Doc.Poliza,'') as Poliza,Coalesce(Doc.PolizaCancelacion,'') as PolizaCancelacion, "
        sSql = sSql & " Doc.fum, Doc.id_usuario"
        sSql = sSql & " From Cliedocta  Doc "
        sSql = sSql & " inner join Clientes C on Doc.id_cliente=C.id_cliente  "
        sSql = sSql & " inner join tipodoctos T on T.serie=Doc.Serie "
        ' Matching tipodoctos on branch and company as well as serie keeps one row per document
        ' when a serie exists in several branches.
        sSql = sSql & " Where Doc.serie in('NCA','NCR') and doc.id_sucursal=t.id_sucursal and doc.id_empresa=t.id_empresa "

        sSql = sSql & " And Doc.Id_Empresa = @Id_Empresa "
        sSql = sSql & " And Doc.cve_documento  = @Cve_Documento"

        Return sSql
    End Function
    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSalir.Click
        Reset()
        Me.Close()
    End Sub

    Public Sub consultar()

        ' Mode 3 is set before loading. On success ResetTABS switches to the capture tab with
        ' every field locked.
        AccionNotasC = 3
        sCve_Documento = TxtRecibeMov.Text
        If TraerDatos() Then
            DesActivaControles()
            ResetTABS()

            Me.Text = My.Application.Info.ProductName + " ( Consultando DOCUMENTO )"
        Else
            MsgBox("El DOCUMENTO Seleccionado no se localizo, refresca los datos e intenta de nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
        End If

    End Sub

    Public Sub ResetTABS()

        ' Modes 1 to 4 grant one tab change and use it at once, because SelectTab raises
        ' Selecting. Mode 0 only grants the permit, so the user's next tab click goes through. Any
        ' other value changes nothing.
        If AccionNotasC = 1 Or AccionNotasC = 2 Or AccionNotasC = 3 Or AccionNotasC = 4 Then
            iSelectTab = 1
            SSTab.SelectTab(TabCaptura)
        Else
            If AccionNotasC = 0 Then
                iSelectTab = 1
            End If
        End If

    End Sub
    Public Function TraerDatos() As Boolean
        ' Any error jumps to L0, which closes the reader, returns False and shows the message.
        On Error GoTo L0

        Dim sSql As String
        Dim Cmd As SqlCommand
        Dim Dr As SqlDataReader

        iOpcEx1 = 0


        sSql = EstableceSql(2)
        Cmd = New SqlCommand(sSql, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa.Trim())
        Cmd.Parameters.AddWithValue("@Cve_Documento", Trim(sCve_Documento.Trim))
        Dr = Cmd.ExecuteReader

        TraerDatos = False
        If Dr.HasRows Then
            ' If several rows came back, the controls would keep the last one.
            While Dr.Read
                cboSucursal.Text = Trim(Dr("id_sucursal"))
                CmbTipoDocumento.SelectedValue = Dr.Item("Serie").ToString.Trim
                CboMoneda.Text = Dr("Moneda")
                txtTipoCambio.Text = Dr("tcambio")
                ' The percentage is rebuilt from the stored amounts: importe 1000 and iva 160 give
                ' 160*100/1000 = 16. A zero importe divides by 1, so importe 0 and iva 0 give 0.
                CboIVA.Text = Math.Round((Dr("iva") * 100) / IIf(Dr("importe") <> 0, Dr("importe"), 1), 2)
                TxtFolioMovimiento.Text = Dr("folio")

                DpFecha.Value = Format(Dr("Fecha"), "dd/MM/yyyy")
                CboVendedor.SelectedValue = Dr.Item("id_vendedor").ToString.Trim


                TxtConcepto.Text = Dr.Item("Concepto").ToString.Trim

                txtImporte.Text = Dr("importe")
                TxtImpIva.Text = Dr("iva")

                txtTotal.Text = Dr("Total")
                txtSerie.Text = Dr.Item("SERIE").ToString.Trim

                txtCliente.Text = Trim(Dr("Id_Cliente"))
                TxtReferencia.Text = Trim(Dr("Referencia"))
            End While

            TraerDatos = True

            ' Called while iOpcEx1 is still 0, so the seller saved on the document is kept instead
            ' of the customer's default seller.
            CargaDatosCliente()
            iOpcEx1 = 1

        End If

        Dr.Close()
        Dr = Nothing
        Exit Function
L0:
        ' The reader may be unassigned or already closed when the error occurs, so it is closed
        ' only if still open.
        If Dr IsNot Nothing AndAlso Not Dr.IsClosed Then Dr.Close()
        Dr = Nothing
        TraerDatos = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerDatos )")

    End Function

    Private Sub CmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Checked in order: customer, company, branch, serie, concept, reference. The first empty
        ' one shows a message, focuses its control where one applies, and stops the accept.
        If AccionNotasC = 1 Or AccionNotasC = 2 Then
            If txtCliente.Text.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una cotizacion sin haber especificado el cliente, Verifica Codigo de Cliente Para Continuar", vbCritical, "Cliente Incorrecto para Cotizacion")
                txtCliente.Focus()
                Exit Sub
            End If

            If Glb_Id_Empresa.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una cotizacion sin haber especificado la Empresa, Favor de Verificar", vbCritical, "Empresa Incorrecta")
                Exit Sub
            End If

            If cboSucursal.Text.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una cotizacion sin haber especificado la sucursal, Favor de Verificar", vbCritical, "Sucursal Incorrecta")
                cboSucursal.Focus()
                Exit Sub
            End If

            If txtSerie.Text.Trim.Length <= 0 Then
                MsgBox("El Tipo de Docuemnto no tiene Serie", vbCritical, "Serie Incorrecta")
                TxtConcepto.Focus()
                Exit Sub
            End If

            If TxtConcepto.Text.Trim.Length <= 0 Then
                MsgBox("El Campo Concepto es obligatorio", vbCritical, "Concepto Incorrecto")
                TxtConcepto.Focus()
                Exit Sub
            End If

            If TxtReferencia.Text.Trim.Length = 0 Then
                MsgBox("El Campo Referencia es obligatorio", vbCritical + vbOKOnly, "Referencia de Factura Incorrecta")
                TxtReferencia.Focus()
                Exit Sub
            End If

        End If
        Dim msNvaFechaEmision As Date = DpFecha.Value

        msNvaFechaEmision.Add(Now.TimeOfDay)
        Dim aParam() As String = {Glb_Id_Empresa.Trim, cboSucursal.Text.Trim, txtCliente.Text.Trim, CboVendedor.SelectedValue, txtSerie.Text.Trim, TxtConcepto.Text.Trim, DpFecha.Text, CboMoneda.Text.Trim, txtTipoCambio.Text, txtImporte.Text, TxtImpIva.Text, txtTotal.Text, Nothing, Nothing}

        ' Slot 12 carries the invoice reference; slot 13 is left as Nothing.
        aParam(12) = TxtReferencia.Text


        Dim sRetorno(4) As String
        Select Case AccionNotasC
            Case 1
                If Val(sRetorno(2)) = 0 Then
                    MsgBox("La " & CmbTipoDocumento.Text & " se registro con correctamente con Serie " & txtSerie.Text & "- Folio " & sRetorno(1), MsgBoxStyle.Information, CmbTipoDocumento.Text & " " & sRetorno(0))
                Else

                    MsgBox("La " & CmbTipoDocumento.Text & " no pudo registrarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, CmbTipoDocumento.Text & "")


                    Exit Sub
                End If


        End Select
        ' After an accept the form returns to mode 0, cleared and locked, and ResetTABS leaves one
        ' tab change allowed.
        AccionNotasC = 0
        Reset()
        DesActivaControles()
        ResetTABS()

    End Sub
    Private Sub txtCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCliente.LostFocus
        ' Customer data is reloaded on leaving the code box only when a code was typed in capture
        ' modes 1 or 2.
        If txtCliente.Text.Trim.Length > 0 Then
            If AccionNotasC = 1 Or AccionNotasC = 2 Then
                CargaDatosCliente()
            End If
        End If
    End Sub
    ''' <summary>
    ''' TraeDatosCliente returns an array: "0" in element 0 means the customer was not found, and
    ''' the whole form is reset. Otherwise element 1 is the name, 3 the status, 4 the seller, and 5
    ''' to 8 the current, normal, overdue and to-apply balances.
    ''' </summary>
    Private Sub CargaDatosCliente()
        On Error GoTo L0
        Dim sDatosCliente As Array = TraeDatosCliente(Trim(txtCliente.Text), CboMoneda.Text, txtSerie.Text.Trim, 2, "", "")

        If sDatosCliente(0) <> "0" Then
            txtNombreCliente.Text = sDatosCliente(1)
            TxtEstatusCliente.Text = sDatosCliente(3)
            ' The seller is replaced only outside loading, when iOpcEx1 is 1.
            If iOpcEx1 = 1 Then
                CboVendedor.SelectedValue = sDatosCliente(4)
            End If

            TxtSaldoActual.Text = Val(sDatosCliente(5))
            TxtSaldoNormal.Text = Val(sDatosCliente(6))
            TxtSaldoVencido.Text = Val(sDatosCliente(7))
            TxtSaldoPorAplicar.Text = Val(sDatosCliente(8))

        Else
            Reset()
        End If

        Exit Sub
L0:
        MsgBox(Err.Number.ToString & Err.Description)

    End Sub


    ''' <summary>
    ''' Updates the Facturas row for the given key with the form's date, customer code and name,
    ''' plus the current time and user, inside Transa. The date is sent as text in yyyy/MM/dd form,
    ''' and the stamp as yyyy/MM/dd HH:mm:ss.
    ''' </summary>
    Private Function ModificaXmlcve_documento(ByVal Cve_Documento As String) As Boolean
        On Error GoTo L0

        Dim sSql As String = ""
        Dim Cmd As SqlCommand

        sSql = ""
        sSql = sSql & " Update Facturas Set "
        sSql = sSql & " Fecha         = @Fecha,"
        sSql = sSql & " Cliente       = @Cliente,      "
        sSql = sSql & " NomFac        = @NomFac,"
        sSql = sSql & " Fum           = @Fum,"
        sSql = sSql & " id_Usuario    = @id_Usuario           "
        sSql = sSql & " Where Cve_Documento   = @Cve_Documento    "

        Cmd = New SqlCommand(sSql, Glb_cnnServer, Transa)
        Cmd.Parameters.AddWithValue("@Fecha", Format((DpFecha.Value), "yyyy/MM/dd"))
        Cmd.Parameters.AddWithValue("@Cliente", Trim(txtCliente.Text))
        Cmd.Parameters.AddWithValue("@NomFac", Trim(txtNombreCliente.Text))
        Cmd.Parameters.AddWithValue("@Fum", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"))
        Cmd.Parameters.AddWithValue("@id_Usuario", Trim(Glb_Usuario))
        Cmd.Parameters.AddWithValue("@Cve_Documento", Trim(Cve_Documento))
        Cmd.ExecuteNonQuery()
        Return True

' Reached only through an error, since the success path returns before it.
L0:
        ModificaXmlcve_documento = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( ModificaXmlcve_documento )")

    End Function

    Private Sub CmdCancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Cancelling restores mode 0, clears and locks the fields, and resets the caption to the
        ' plain query title.
        AccionNotasC = 0
        DesActivaControles()
        Reset()
        ResetTABS()
        CmdSalir.Enabled = True
        Me.Text = My.Application.Info.ProductName + " Consulta de Documentos de Clientes "

    End Sub

    Private Sub BtnBuscarArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Errors are ignored. After the modal selector closes, Glb_IdCliente is copied into the
        ' customer box and its data loaded, with no mode check.
        On Error Resume Next
        frmSelCliente.ShowDialog()
        txtCliente.Text = Glb_IdCliente
        CargaDatosCliente()
    End Sub

    ''' <summary>
    ''' Only when iOpcEx1 is 1, IVA and total are recomputed from importe and the IVA percentage.
    ''' Example: importe 1000 at 16 gives IVA 160.00 and total 1160.00, written with two decimals by
    ''' FormatNumber.
    ''' </summary>
    Public Sub CalcularTotalArticulo()
        Dim sPorcentajeIva As Double
        Dim sImporteAproximado As Double
        Dim sImporteIva As Double
        Dim sTotal As Double

        If iOpcEx1 = 1 Then
            sPorcentajeIva = Val(CboIVA.Text)
            ' Blank or non-numeric text counts as 0, so the IVA and total both become 0.00.
            sImporteAproximado = IIf(txtImporte.Text.Trim.Length > 0 And IsNumeric(txtImporte.Text), txtImporte.Text, 0)

            sImporteIva = sImporteAproximado * (sPorcentajeIva / 100)
            sTotal = sImporteAproximado + sImporteIva

            TxtImpIva.Text = FormatNumber(sImporteIva, 2)
            txtTotal.Text = FormatNumber(sTotal, 2)
        End If

    End Sub
    Private Sub BtnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscarCliente.Click
        On Error Resume Next
        ' Lookup is allowed only in capture modes 1 or 2; errors from the dialog or loading are
        ' ignored.
        If AccionNotasC = 1 Or AccionNotasC = 2 Then
            frmSelCliente.ShowDialog()
            txtCliente.Text = Glb_IdCliente
            CargaDatosCliente()
        End If
    End Sub
    Private Sub CmbTipoDocumento_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbTipoDocumento.SelectedIndexChanged
        ' The serie follows the selected document type only outside loading; TraerDatos sets
        ' txtSerie itself.
        If iOpcEx1 = 1 Then
            If CmbTipoDocumento.Items.Count > 0 Then
                txtSerie.Text = CmbTipoDocumento.SelectedValue
            Else
                MsgBox("No se han lozalizado Tipos de Documentos para este proceso, favor de verificarlo", MsgBoxStyle.Exclamation, "No se Localizo el Tipo de Documento")
            End If
        End If

    End Sub

    Private Sub cboSucursal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSucursal.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Typing an amount recomputes IVA and total, unless iOpcEx1 is 0 while a document loads.
    ''' </summary>
    Private Sub txtImporte_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImporte.TextChanged
        CalcularTotalArticulo()
    End Sub
    ''' <summary>
    ''' A changed IVA percentage takes effect when the combo loses focus.
    ''' </summary>
    Private Sub CboIVA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboIVA.LostFocus
        CalcularTotalArticulo()
    End Sub

    Private Sub SSTab_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles SSTab.Selecting
        ' Allows one tab change per permit and cancels every change the user attempts without one.
        If iSelectTab = 1 Then
            e.Cancel = False
            iSelectTab = 0
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub cmdModificar_Click(sender As Object, e As EventArgs)
    End Sub
    Private Sub btnAplicarA_Click(sender As Object, e As EventArgs) Handles btnAplicarA.Click
        On Error Resume Next
        ' Needs a customer first. The related invoice key from Glb_sCveDocumentoFacturaRel becomes
        ' the reference only in modes 1 or 2, and errors are ignored.
        If txtCliente.Text.Trim.Length <= 0 Then
            Exit Sub
        Else
            If AccionNotasC = 1 Or AccionNotasC = 2 Then
                TxtReferencia.Text = Glb_sCveDocumentoFacturaRel.ToString.Trim
            End If
        End If
    End Sub

End Class
