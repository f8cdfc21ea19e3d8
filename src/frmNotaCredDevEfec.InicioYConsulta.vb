' Runs the startup and query side of a Windows form for documents stored in CLI_EdoCta with type
' NCR_DEVEFEC. Load fills the combos and sets their defaults. The refresh button calls
' RellenaGrid, which builds its query with EstableceSql from the query controls and paints one
' grid row per document. The New and Modify buttons set the shared AccionPedidoVenta before
' ActivaControles reads it to decide which fields open. Modify also stores the selected key in
' Cve_DoctoNCR and reads its status from the database before it loads the document.
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf


Imports System.Linq
Imports System.Security.Cryptography.X509Certificates
Imports System.Web.UI
Imports System.Web.UI.WebControls

Imports System.Data.OleDb


Imports Newtonsoft.Json
Imports System.Xml.Serialization
Imports System.Math

Imports System.Net.Mail

Partial Public Class frmNotaCredDevEfec
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The permission check on the four action buttons runs at the start and again at the end, so
    ''' whatever the intermediate steps do to those buttons, the last call's result is what stays.
    ''' </summary>
    Private Sub frmNotaCredDevEfec_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            NetFunciones.EvaluarAcciones(Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If

        VOficina.btnMostrar(cmdRefrescar)
        FormateaGrid()
        ' iOpcCbos is 0 while the branch and seller combos are filled and get their defaults, and
        ' becomes 1 only after that block.
        iOpcCbos = 0
        ' The consultation combo is filled with True and the edit combo with False; EstableceSql
        ' treats a selected value of 0 in the consultation combo as no branch filter.
        pubRellenarCboSucursales(CboSucursalConsulta, True, Glb_TipoSucursales_Clientes)
        pubRellenarCboSucursales(cboSucursal, False, Glb_TipoSucursales_Clientes)
        pubRellenarCboVendedores(CboVendedorConsulta, True, "", "")
        If CboVendedorConsulta.Items.Count > 0 Then CboVendedorConsulta.SelectedValue = 0
        CboEstatusConsulta.SelectedIndex = 0
        CboTipoCreditoConsulta.SelectedIndex = 0

        If CboSucursalConsulta.Items.Count > 0 Then CboSucursalConsulta.SelectedIndex = 0
        If cboSucursal.Items.Count > 0 Then cboSucursal.SelectedIndex = 0


        iOpcCbos = 1

        CboTipoServicio.SelectedIndex = 0

        pubRellenarCboCatalogos(CboMetodoPago, "METODOPAGO_NOTACREDITO", False)
        pubRellenarCboCatalogos(CboFormaPago, "FORMAPAGO", False)
        pubRellenarCboCatalogos(CboMoneda, "MONEDA", False)
        pubRellenarCboCatalogos(cboMonedaConsulta, "MONEDA", True)
        pubRellenarCboCatalogos(cboUsoCfdi, "USO_CFDI_NOTACREDITO", False)
        pubRellenarCboCatalogos(CboPaisCli, "PAIS", False)
        pubRellenarCboCatalogos(cboTipoRelacionCFDI, "TIPO_RELACION_CFDI_NOTACREDITO", False)

        pubRellenarCboCatalogos(CboImpuestoArt, "IMPUESTOS_TRASLADOS", False)
        pubRellenarCboCatalogos(CboTipoFactorArt, "TIPOFACTOR", False)
        pubRellenarCboCatalogos(CboTasaImpArt, "TASA_IVA", False)

        pubRellenarCboCatalogos(CboImpuestoArtR, "IMPUESTOS_TRASLADOS", False)
        pubRellenarCboCatalogos(CboTipoFactorArtR, "TIPOFACTOR", False)
        pubRellenarCboRetenciones(CboTasaImpArtR)


        ' The declared size is discarded because the assignment replaces the array with the
        ' returned one; entries 0 to 5 fill the default product key, description, unit, tax,
        ' factor type and rate, so the returned array must have at least six elements.
        Dim aCatArtxUsoCfdi(6) As String
        aCatArtxUsoCfdi = pubTraerArticuloActividad()
        txtCveProdServ.Text = aCatArtxUsoCfdi(0)
        txtDescripcionServicio.Text = aCatArtxUsoCfdi(1)
        CboUnidadVta.Text = aCatArtxUsoCfdi(2)
        CboImpuestoArt.SelectedValue = aCatArtxUsoCfdi(3)
        CboTipoFactorArt.SelectedValue = aCatArtxUsoCfdi(4)
        CboTasaImpArt.Text = aCatArtxUsoCfdi(5)

        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            NetFunciones.EvaluarAcciones(Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
        End If


    End Sub

    ''' <summary>
    ''' Sizes are derived from the top down. A 700-high form with a 100-high action frame gives a
    ''' tab of 700-100-40=560, and a 120-high query frame then leaves the grid 560-120-40=400. Any
    ''' error in an assignment is skipped and the control keeps its previous size.
    ''' </summary>
    Private Sub frmNotaCredDevEfec_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        On Error Resume Next
        SSTab.Height = Me.Height - FrameAcciones.Height - 40
        grid.Height = SSTab.Height - FrameConsultas.Height - 40

    End Sub

    ''' <summary>
    ''' Acciones and Opciones are used as opposite pairs: while a document is edited the action
    ''' buttons are off and Accept/Cancel are on, and the reverse holds afterwards. CmdSalir is not
    ''' touched by either pair.
    ''' </summary>
    Private Sub ActivaAcciones()
        cmdNuevo.Enabled = True
        cmdModificar.Enabled = True
        cmdConsultar.Enabled = True
        cmdEliminar.Enabled = True
        cmdRefrescar.Enabled = True
        CmdReporte.Enabled = True
        BtnExporta_a_Excel.Enabled = True
    End Sub

    Private Sub ActivaOpciones()
        CmdAceptar.Enabled = True
        CmdCancela.Enabled = True
    End Sub

    Private Sub DesActivaAcciones()
        cmdNuevo.Enabled = False
        cmdModificar.Enabled = False
        cmdConsultar.Enabled = False
        cmdEliminar.Enabled = False
        CmdReporte.Enabled = False
        cmdRefrescar.Enabled = False
        BtnExporta_a_Excel.Enabled = False

    End Sub

    Private Sub DesActivaOpciones()
        CmdAceptar.Enabled = False
        CmdCancela.Enabled = False
    End Sub


    ''' <summary>
    ''' AccionPedidoVenta must be set before this call: 1 opens the fields for a new document and 2
    ''' opens the editable subset for a modification. Any other value only hides gbReferencia and
    ''' enables FrameVenta. Controls not named in a branch keep whatever state they had.
    ''' </summary>
    Private Sub ActivaControles()
        gbReferencia.Visible = False
        FrameVenta.Enabled = True

        If AccionPedidoVenta = 1 Then

            cboSucursal.Enabled = True
            CboMoneda.Enabled = True
            txtTipoCambio.Enabled = True

            TxtCliente.Enabled = True
            BtnBuscarCliente.Enabled = True
            btnSelFactura.Enabled = True
            cboTipoRelacionCFDI.Enabled = True
            txtImporte.Enabled = True
            ' The VAT amount field stays disabled in both modes, so it is never typed in directly.
            TxtImpIva.Enabled = False

        ElseIf AccionPedidoVenta = 2 Then
            'En Modificación no se deja realizar algunos cambios para no corromper la integridad de la información
            DpFecha.Enabled = True
            TxtConcepto.Enabled = True
            CboFormaPago.Enabled = True
            CboMetodoPago.Enabled = True
            cboUsoCfdi.Enabled = True
            txtObservaciones.Enabled = True

            TxtCliente.Enabled = False
            BtnBuscarCliente.Enabled = False
            btnSelFactura.Enabled = False
            cboTipoRelacionCFDI.Enabled = False
            ' Client, invoice selection, relation type, branch, currency and exchange rate are
            ' locked here because they are fixed once the document exists.
            GroupBox1.Enabled = False

            cboSucursal.Enabled = False
            CboMoneda.Enabled = False
            txtTipoCambio.Enabled = False
            txtImporte.Enabled = True
            TxtImpIva.Enabled = False

        End If
    End Sub

    Private Sub DesActivaControles()
        FrameVenta.Enabled = False
    End Sub



    Private Sub CmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Returns a UNION ALL of two selects with the same columns. The first lists every non-CAPTURA
    ''' document that passes the status, seller, currency, client, branch and date-or-flag filters.
    ''' The second lists CAPTURA documents with the same filters but no date range and no status
    ''' filter, so drafts appear whatever dates are chosen.
    ''' </summary>
    Private Function EstableceSql() As String

        Dim sNombreBD As String = ""
        Dim sSQL As String
        Dim sSQL_Final As String

        sNombreBD = "NCR_DEVEFEC"

        sSQL = " Select  * From "

        sSQL = sSQL & " ( Select  "
        sSQL = sSQL & " Coalesce(Doc.TempAccion,'') as Accion,Coalesce(Doc.TempAutorizado,'') as Autorizado,doc.id_Sucursal,cve_documento,Doc.Fecha,Doc.tipodoc as Tipo,Doc.sEstatus AS ESTATUS,Doc.Referencia, "
        sSQL = sSQL & " doc.serie,doc.numero as Folio ,Doc.Id_Cliente,C.NOMBRE as NombreCliente,C.RFC,doc.id_vendedor,coalesce(doc.version_cfdi,'0') as version_cfdi ,"
        sSQL = sSQL & " Concepto, doc.moneda, doc.tcambio, doc.importe, doc.iva, doc.total, doc.saldodocto,coalesce(cfdi_uuid,'') as cfdi_uuid,coalesce(cfdi_canc_acuse,'') as cfdi_canc_acuse,"
        sSQL = sSQL & " Coalesce(Doc.Poliza,'') as Poliza,Coalesce(Doc.PolizaCancelacion,'') as PolizaCancelacion, "
        ' Cancellation key and reason are read by correlated lookups on the same company and
        ' document key, and an empty string is used when none is found.
        sSQL = sSQL & " coalesce((select c_ClaveCancelacion  from CLI_EdoCta d where d.id_empresa='" & Glb_Id_Empresa.Trim & "' and d.cve_documento = doc.cve_documento ),'') as c_ClaveCancelacion,"
        sSQL = sSQL & " coalesce((select RazonCancelacion  from CLI_EdoCta d where d.id_empresa='" & Glb_Id_Empresa.Trim & "' and d.cve_documento = doc.cve_documento ),'') as RazonCancelacion,"
        ' UUID_RelCANC takes the uuid of a related CFDI of relation type '04' that points to this
        ' document, or an empty string.
        sSQL = sSQL & " Coalesce((select uuid  from CLI_CFDI_Relacionados where c_TipoRelacion ='04' and Cve_Documento_Rel = doc.cve_documento ),'') as UUID_RelCANC,"
        sSQL = sSQL & " Doc.fum, Doc.id_usuario "

        sSQL = sSQL & " From CLI_EdoCta Doc   "

        sSQL = sSQL & " inner join  Clientes C on C.id_cliente=Doc.id_cliente  "

        sSQL = sSQL & " Where Doc.Id_Empresa ='" & Glb_Id_Empresa.Trim & "' AND Doc.CveTipoDocto = '" & sNombreBD & "'"

        If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
            sSQL = sSQL & " And Doc.sEstatus       = '" & Trim(CboEstatusConsulta.Text).Replace("'", "''") & "'"
        End If

        ' CAPTURA rows are always left out of this first part, even when CAPTURA is chosen in the
        ' status combo, because the second part supplies them.
        sSQL = sSQL & " And Doc.sEstatus       <> 'CAPTURA'"

        If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
            sSQL = sSQL & " And Doc.id_vendedor     = '" & CboVendedorConsulta.SelectedValue.ToString.Trim & "'"
        End If

        If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
            sSQL = sSQL & " And Doc.c_Moneda     = '" & cboMonedaConsulta.SelectedValue & "'"
        End If

        If TxtClienteConsulta.Text.Trim.Length > 0 Then
            sSQL = sSQL & " And Doc.id_cliente     = '" & TxtClienteConsulta.Text.Trim.Replace("'", "''") & "'"
        End If


        ' The decision to filter uses the combo's value, while the comparison uses the branch's
        ' displayed text against Id_sucursal.
        If Me.CboSucursalConsulta.SelectedValue <> 0 Then
            sSQL = sSQL & " And Doc.Id_sucursal   = '" & CboSucursalConsulta.Text.Trim.Replace("'", "''") & "'"
        End If

        ' Only one of these modes applies, and the pending-stamp box wins if both are checked.
        ' Pending stamp means an empty cfdi_uuid with status ACTUALIZAD, and no acknowledgement
        ' means an empty cfdi_canc_acuse with status CANCELADO. Both modes replace the date range.
        If chkFactPendTimbrar.Checked = True Then
            sSQL = sSQL & " AND  coalesce((select cfdi_uuid  from CLI_EdoCta where cve_documento = Doc.cve_documento ),'') =''"
            sSQL = sSQL & " AND Doc.sEstatus='ACTUALIZAD'"
        ElseIf chk_Fact_SinAcuse.Checked = True Then
            sSQL = sSQL & " AND coalesce((select cfdi_canc_acuse from CLI_EdoCta where cve_documento =  Doc.cve_documento ),'')  =''"
            sSQL = sSQL & " AND Doc.sEstatus='CANCELADO'"
        Else
            'Filtrar por rango de fechas
            sSQL = sSQL & " And Doc.Fecha >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00'"
            ' The range covers whole days. Picking the 1st to the 15th of a month gives the 1st at
            ' 00:00:00 through the 15th at 23:59:59 in yyyy/MM/dd text.
            sSQL = sSQL & " And Doc.Fecha <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59'"
        End If

        sSQL = sSQL & " union all "
        sSQL = sSQL & " Select Coalesce(Doc.TempAccion,'') as Accion,Coalesce(Doc.TempAutorizado,'') as Autorizado,doc.id_Sucursal,cve_documento,Doc.Fecha,Doc.tipodoc as Tipo,Doc.sEstatus AS ESTATUS,Doc.Referencia, "
        sSQL = sSQL & " doc.serie,doc.numero as Folio ,Doc.Id_Cliente,C.NOMBRE as NombreCliente,C.RFC,doc.id_vendedor,coalesce(doc.version_cfdi,'0') as version_cfdi ,"
        sSQL = sSQL & " Concepto, doc.moneda, doc.tcambio, doc.importe, doc.iva, doc.total, doc.saldodocto,coalesce(cfdi_uuid,'') as cfdi_uuid,coalesce(cfdi_canc_acuse,'') as cfdi_canc_acuse,"
        sSQL = sSQL & " Coalesce(Doc.Poliza,'') as Poliza,Coalesce(Doc.PolizaCancelacion,'') as PolizaCancelacion, "
        sSQL = sSQL & " coalesce((select c_ClaveCancelacion  from CLI_EdoCta d where d.id_empresa='" & Glb_Id_Empresa.Trim & "' and d.cve_documento = doc.cve_documento ),'') as c_ClaveCancelacion,"
        sSQL = sSQL & " coalesce((select RazonCancelacion  from CLI_EdoCta d where d.id_empresa='" & Glb_Id_Empresa.Trim & "' and d.cve_documento = doc.cve_documento ),'') as RazonCancelacion,"
        sSQL = sSQL & " Coalesce((select uuid  from CLI_CFDI_Relacionados where c_TipoRelacion ='04' and Cve_Documento_Rel = doc.cve_documento ),'') as UUID_RelCANC,"
        sSQL = sSQL & " Doc.fum, Doc.id_usuario "

        sSQL = sSQL & " From CLI_EdoCta Doc   "

        sSQL = sSQL & " inner join  Clientes C on C.id_cliente=Doc.id_cliente  "

        sSQL = sSQL & " Where Doc.Id_Empresa ='" & Glb_Id_Empresa.Trim & "' AND Doc.CveTipoDocto = '" & sNombreBD & "'"

        ' This part is fixed to CAPTURA status, and the status combo is not applied here.
        sSQL = sSQL & " And Doc.sEstatus       = 'CAPTURA'"

        If CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
            sSQL = sSQL & " And Doc.id_vendedor     = '" & CboVendedorConsulta.SelectedValue.ToString.Trim & "'"
        End If

        If cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And cboMonedaConsulta.Text.Trim <> "" Then
            sSQL = sSQL & " And Doc.c_Moneda     = '" & cboMonedaConsulta.SelectedValue & "'"
        End If

        If TxtClienteConsulta.Text.Trim.Length > 0 Then
            sSQL = sSQL & " And Doc.id_cliente     = '" & TxtClienteConsulta.Text.Trim.Replace("'", "''") & "'"
        End If

        If Me.CboSucursalConsulta.SelectedValue <> 0 Then
            sSQL = sSQL & " And Doc.Id_sucursal   = '" & CboSucursalConsulta.Text.Trim.Replace("'", "''") & "'"
        End If

        If chkFactPendTimbrar.Checked = True Then
            sSQL = sSQL & " AND  coalesce((select cfdi_uuid  from CLI_EdoCta where cve_documento = Doc.Cve_Documento ),'') =''"
            sSQL = sSQL & " AND Doc.sEstatus='ACTUALIZAD'"
        ElseIf chk_Fact_SinAcuse.Checked = True Then
            sSQL = sSQL & " AND coalesce((select cfdi_canc_acuse from CLI_EdoCta where cve_documento = Doc.Cve_Documento ),'')  =''"
            sSQL = sSQL & " AND Doc.sEstatus='CANCELADO'"
        End If


        ' Wrapping both parts as Xa lets one ORDER BY sort the combined rows by type, date,
        ' branch, status and then client.
        sSQL = sSQL & ") Xa  " & _
                      " Order By Xa.Tipo,Xa.Fecha Asc,Xa.ID_SUCURSAL,Xa.ESTATUS, " & _
                      " Xa.id_Cliente Asc "

        sSQL_Final = sSQL

        Return sSQL_Final

    End Function

    ''' <summary>
    ''' Clears the grid and reloads it from EstableceSql on the shared Glb_cnnServer connection,
    ''' which must already be open. Errors jump to L0, which restores the cursor, closes the reader
    ''' and shows the message. Rows added before an error stay in the grid.
    ''' </summary>
    Public Sub RellenaGrid()
        On Error GoTo L0
        Dim sSQL As String = ""

        Dim sAutorizado As String
        Dim sAccion As String
        Dim sUUID As String
        Dim sFechaAcuse As String

        sSQL = EstableceSql()

        Dim cmd As New SqlCommand(sSQL, Glb_cnnServer)
        Dim dr As SqlDataReader

        dr = cmd.ExecuteReader

        Dim iRow As Integer
        iRow = 0
        Cursor = Cursors.WaitCursor

        'Al momento de presionar el botón de actualizar, limpiara la grilla, evitando
        'Doble conteo(registros sobre los que ya se tenian)
        grid.Rows.Clear()

        sAccion = ""
        sAutorizado = ""
        sUUID = ""
        sFechaAcuse = ""

        Barra.Value = 0

        If dr.HasRows Then
            Do While dr.Read
                ' The bar grows with the data: after each row both Maximum and Value equal the
                ' number of rows read so far, e.g. 3 and 3 after the third row.
                Barra.Value = iRow
                sAutorizado = Trim(dr("Autorizado"))
                sAccion = Trim(dr("Accion"))
                sUUID = Trim(dr("cfdi_uuid"))
                sFechaAcuse = Trim(dr("cfdi_canc_acuse"))

                ' The order of these values must match the grid's column order. Columns read
                ' without a coalesce in the query, such as Serie or Concepto, raise an error
                ' through Trim when the database returns NULL, and control jumps to L0.
                grid.Rows.Add(Trim(sAccion), sAutorizado,
                    Trim(dr("id_sucursal")),
                    Trim(dr("cve_documento")),
                    Trim(dr("Tipo")),
                    Trim(sUUID),
                    Trim(dr("Estatus")),
                    Trim(sFechaAcuse),
                    Format(dr("Fecha"), "dd/MM/yyyy"),
                    Trim(dr("Serie")),
                    Trim(dr("Folio")),
                    Trim(dr("Poliza")),
                    Trim(dr("PolizaCancelacion")),
                        Trim(dr("Id_Cliente")),
                    Trim(dr("NombreCliente")),
                    Trim(dr("Concepto")),
                    FormatNumber(dr("importe"), 2),
                    FormatNumber(dr("iva"), 2),
                    FormatNumber(dr("total"), 2),
                    FormatNumber(dr("saldodocto"), 2),
                    Trim(dr("Moneda")),
                    Trim(dr("Tcambio")),
                    Format(dr("Fum"), "dd/MM/yyyy HH:mm:ss"),
                    Trim(dr("id_Usuario")),
                    Trim(dr("RFC")),
                    Trim(dr("c_ClaveCancelacion")),
                    Trim(dr("UUID_RelCANC")))

                ' Row colours by status: CAPTURA is light gray, ACTUALIZAD and NORMAL are light
                ' yellow, and CANCELADO and ELIMINADO are white on black. Any other status keeps
                ' the default style.
                If Trim(dr("Estatus")).ToString.ToUpper = "CAPTURA" Then
                    grid.Rows(grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGray
                    grid.Rows(grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                ElseIf Trim(dr("Estatus")).ToString.ToUpper = "ACTUALIZAD" Then
                    grid.Rows(grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    grid.Rows(grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                ElseIf Trim(dr("Estatus")).ToString.ToUpper = "NORMAL" Then
                    grid.Rows(grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    grid.Rows(grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                ElseIf Trim(dr("Estatus")).ToString.ToUpper = "CANCELADO" Then
                    grid.Rows(grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Black
                    grid.Rows(grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                ElseIf UCase(Trim(dr("Estatus"))) = "ELIMINADO" Then
                    grid.Rows(grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Black
                    grid.Rows(grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                End If

                ' Only an exact, trimmed match of NOTA CREDITO marks the type, series and folio
                ' cells in dark blue on light yellow; every other type gets black on sea green.
                If Trim(dr("Tipo")) = "NOTA CREDITO" Then
                    grid.Rows(grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = Color.LightYellow
                    grid.Rows(grid.Rows.Count - 1).Cells("ColSerie").Style.BackColor = Color.LightYellow
                    grid.Rows(grid.Rows.Count - 1).Cells("ColFolio").Style.BackColor = Color.LightYellow

                    grid.Rows(grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = Color.DarkBlue
                    grid.Rows(grid.Rows.Count - 1).Cells("ColSerie").Style.ForeColor = Color.DarkBlue
                    grid.Rows(grid.Rows.Count - 1).Cells("ColFolio").Style.ForeColor = Color.DarkBlue

                Else
                    grid.Rows(grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = Color.LightSeaGreen
                    grid.Rows(grid.Rows.Count - 1).Cells("ColSerie").Style.BackColor = Color.LightSeaGreen
                    grid.Rows(grid.Rows.Count - 1).Cells("ColFolio").Style.BackColor = Color.LightSeaGreen
                    grid.Rows(grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = Color.Black
                    grid.Rows(grid.Rows.Count - 1).Cells("ColSerie").Style.ForeColor = Color.Black
                    grid.Rows(grid.Rows.Count - 1).Cells("ColFolio").Style.ForeColor = Color.Black
                End If

                iRow = iRow + 1
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
            Loop
        End If

        Cursor = Cursors.Default
        ' The title shows the number of rows loaded, e.g. 12 Documentos Encontrados.
        Me.Text = My.Application.Info.ProductName & " (" & iRow & ") Documentos Encontrados "
        dr.Close()
        dr = Nothing
        Exit Sub

L0:
        Cursor = Cursors.Default
        ' dr is still Nothing when the error happens before ExecuteReader returns, hence the
        ' check.
        If dr IsNot Nothing Then dr.Close()
        dr = Nothing
        MsgBox(Err.Description, , "Error ( RellenaGrid )")
    End Sub


    Private Sub BtnExporta_a_Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExporta_a_Excel.Click
        ' Nothing is exported unless the user answers Yes, and the grid as currently displayed is
        ' what Exporta_a_Excel receives.
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Cursor = Cursors.WaitCursor
            Exporta_a_Excel(grid)
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub


    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        ' The mode is set before ActivaControles because that method branches on it.
        AccionPedidoVenta = 1
        Me.DesActivaAcciones()
        Me.ActivaOpciones()

        Me.ActivaControles()

        ' The fields are reset after the controls are enabled, so a new document starts from
        ' cleared values.
        Reset()
        ResetTABS()

        DpFecha.Focus()
        Me.Text = My.Application.Info.ProductName & " ( Nuevo DOCUMENTO )"
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        Dim aStatus() As String
        Dim sAutorizado As String

        ' An empty grid is refused here because the document key is read from the current cell's
        ' row.
        If grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        ' Mode 2 and Reset are applied before the status checks, so a refused attempt still leaves
        ' the mode at 2 with the fields reset.
        AccionPedidoVenta = 2
        Reset()

        ' The key comes from the ColCve_Documento cell of the current row, and later steps use the
        ' shared Cve_DoctoNCR.
        Cve_DoctoNCR = Trim(grid.Rows(grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString)

        ' The status is read again from the database instead of from the grid, so a change since
        ' the last refresh is respected. Entry 1 holds the status and entry 3 the authorization
        ' flag.
        aStatus = DameEstatusCLI_EdoCta(Cve_DoctoNCR)
        EstatusPedidoVenta = aStatus(1)
        sAutorizado = aStatus(3).ToString.Trim

        ' Only documents still in CAPTURA can be modified.
        If UCase(Trim(EstatusPedidoVenta)) <> "CAPTURA" Then
            MsgBox("El Documento Seleccionado : " & Trim(Cve_DoctoNCR) & " No Presenta un Estatus de Captura, no es Posible Modificarlo", MsgBoxStyle.Critical, "Estatus Incorrecto")
            Exit Sub
        End If

        ' An authorization flag of "1" blocks editing even while the status is CAPTURA.
        If sAutorizado.ToString.Trim = "1" Then
            MsgBox("El Documento Seleccionado : " & Trim(Cve_DoctoNCR) & " ya fue autorizado por el Cliente, no es Posible Modificarlo", MsgBoxStyle.Critical, "Estatus Incorrecto")
            Exit Sub
        End If

        'Tomar Los Datos del NCR
        If TraerDatosDocto(Cve_DoctoNCR) = True Then

            'Desactivar botones mientras se modifica
            Me.DesActivaAcciones()
            ' The action buttons are turned off only after the document has loaded, so a failed
            ' load leaves the screen in query mode.
            Me.ActivaOpciones()
            Me.ActivaControles()

            ResetTABS()

            Me.Text = My.Application.Info.ProductName & " ( Modificar Documento )"

        Else
            MsgBox("El Documento Seleccionado No Se Localizo, Refresca Datos e Intenta de Nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
        End If

    End Sub

End Class
