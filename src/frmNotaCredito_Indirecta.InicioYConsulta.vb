' Loads the indirect credit-note form, lists its documents from CLI_EdoCta joined with Clientes
' into Grid, and switches the form between new, modify and consult modes. On load the branch,
' salesperson and catalog combos are filled, and default product data is placed in the entry
' fields. RellenaGrid runs the query that EstableceSql builds from the filter controls and colors
' each row by status. The New, Modify and Consult handlers set AccionPedidoVenta and Cve_DoctoNCR,
' and ActivaControles branches on AccionPedidoVenta, so the mode must be set before it runs. Each
' of these handlers pairs DesActivaAcciones with ActivaOpciones, which leaves only Aceptar and
' Cancela usable while a document is open.
Imports System.Data.SqlClient
Imports System.Web.Mail
Imports System.Math
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json.JsonConvert
Imports System.Net.NetworkInformation

Partial Public Class frmNotaCredito_Indirecta
    Inherits System.Windows.Forms.Form

#Region "source"
    Private Sub frmNotaCredito_Indirecta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' For an INCLUYENTE profile the four main buttons go to NetFunciones.EvaluarAcciones, and
        ' the same call is repeated at the end of Load after every combo has been filled.
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            NetFunciones.EvaluarAcciones(Me.Name, Me.cmdNuevo, Me.cmdModificar, Me.cmdConsultar, Me.cmdEliminar)
        End If
        VOficina.btnMostrar(Me.cmdRefrescar)
        FormateaGrid()
        ' iOpcCbos is 0 only while the consult and entry branch and salesperson combos are filled
        ' and given their default selection, and it is set to 1 once they hold those defaults.
        iOpcCbos = 0
        ' The consult combo is filled with True and the entry combo with False. EstableceSql
        ' treats a consult SelectedValue of 0 as no branch filter.
        pubRellenarCboSucursales(CboSucursalConsulta, True, Glb_TipoSucursales_Clientes)
        pubRellenarCboSucursales(cboSucursal, False, Glb_TipoSucursales_Clientes)
        pubRellenarCboVendedores(CboVendedorConsulta, True, "", "")
        If CboVendedorConsulta.Items.Count > 0 Then
            CboVendedorConsulta.SelectedValue = 0
        End If
        CboEstatusConsulta.SelectedIndex = 0
        CboTipoCreditoConsulta.SelectedIndex = 0
        If CboSucursalConsulta.Items.Count > 0 Then
            CboSucursalConsulta.SelectedIndex = 0
        End If
        If cboSucursal.Items.Count > 0 Then
            cboSucursal.SelectedIndex = 0
        End If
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

        ' The retention rate combo uses its own filler rather than a catalog name.
        pubRellenarCboRetenciones(CboTasaImpArtR)

        ' The returned array replaces the one declared here. The six reads below need at least six
        ' elements, taken in the order of the controls they fill.
        Dim Datos(6) As String
        Datos = pubTraerArticuloActividad()
        Me.txtCveProdServ.Text = Datos(0)
        Me.txtDescripcionServicio.Text = Datos(1)
        Me.CboUnidadVta.Text = Datos(2)
        Me.CboImpuestoArt.SelectedValue = Datos(3)
        Me.CboTipoFactorArt.SelectedValue = Datos(4)
        Me.CboTasaImpArt.Text = Datos(5)

        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            NetFunciones.EvaluarAcciones(Me.Name, Me.cmdNuevo, Me.cmdModificar, Me.cmdConsultar, Me.cmdEliminar)
        End If

    End Sub
    ''' <summary>
    ''' Stacks the tab control under the action frame and the grid under the consult frame, with 40
    ''' pixels of margin each. For example, a 700 high form with a 60 high action frame gives SSTab
    ''' 600, and a 100 high consult frame then gives Grid 460.
    ''' </summary>
    Private Sub frmNotaCredito_Indirecta_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Any error while resizing is ignored, so a resize never shows an error.
        On Error Resume Next
        SSTab.Height = Me.Height - Me.FrameAcciones.Height - 40
        Grid.Height = SSTab.Height - Me.FrameConsultas.Height - 40
    End Sub
    ''' <summary>
    ''' Enables the same seven action buttons that DesActivaAcciones disables.
    ''' </summary>
    Private Sub ActivaAcciones()


        Me.cmdNuevo.Enabled = True
        Me.cmdModificar.Enabled = True
        Me.cmdConsultar.Enabled = True
        Me.cmdEliminar.Enabled = True
        Me.cmdRefrescar.Enabled = True
        Me.CmdReporte.Enabled = True
        Me.BtnExporta_a_Excel.Enabled = True


    End Sub
    ''' <summary>
    ''' Aceptar and Cancela make up the option group used while a document is being entered or
    ''' viewed.
    ''' </summary>
    Private Sub ActivaOpciones()
        Me.CmdAceptar.Enabled = True
        Me.CmdCancela.Enabled = True
    End Sub
    Private Sub DesActivaAcciones()

        Me.cmdNuevo.Enabled = False
        Me.cmdModificar.Enabled = False
        Me.cmdConsultar.Enabled = False
        Me.cmdEliminar.Enabled = False
        Me.CmdReporte.Enabled = False
        Me.cmdRefrescar.Enabled = False
        Me.BtnExporta_a_Excel.Enabled = False
    End Sub
    Private Sub DesActivaOpciones()
        Me.CmdAceptar.Enabled = False
        Me.CmdCancela.Enabled = False
    End Sub
    ''' <summary>
    ''' Sets which entry fields are editable, based on the mode held in AccionPedidoVenta. Mode 3
    ''' (consult) is not handled here, because cmdConsultar_Click calls DesActivaControles instead.
    ''' </summary>
    Private Sub ActivaControles()

        Me.gbReferencia.Visible = False
        Me.FrameVenta.Enabled = True
        ' New mode (1) opens the header fields, including branch, currency, exchange rate, client,
        ' invoice selection and CFDI relation type. The amount is editable and the IVA field stays
        ' locked.
        If AccionPedidoVenta = 1 Then
            Me.cboSucursal.Enabled = True
            Me.CboMoneda.Enabled = True
            Me.txtTipoCambio.Enabled = True
            Me.TxtCliente.Enabled = True
            Me.BtnBuscarCliente.Enabled = True
            Me.btnSelFactura.Enabled = True
            Me.cboTipoRelacionCFDI.Enabled = True
            Me.txtImporte.Enabled = True
            Me.TxtImpIva.Enabled = False
        ElseIf AccionPedidoVenta = 2 Then
            Me.DpFecha.Enabled = True
            Me.TxtConcepto.Enabled = True
            Me.CboFormaPago.Enabled = True
            Me.CboMetodoPago.Enabled = True
            Me.cboUsoCfdi.Enabled = True
            Me.txtObservaciones.Enabled = True
            Me.TxtCliente.Enabled = False
            Me.BtnBuscarCliente.Enabled = False
            Me.btnSelFactura.Enabled = False
            Me.cboTipoRelacionCFDI.Enabled = False
            Me.GroupBox1.Enabled = False
            Me.cboSucursal.Enabled = False
            Me.CboMoneda.Enabled = False
            Me.txtTipoCambio.Enabled = False
            Me.txtImporte.Enabled = True
            Me.TxtImpIva.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Disables only the container, which makes all its children unusable as a group without
    ''' touching their own Enabled flags.
    ''' </summary>
    Private Sub DesActivaControles()
        Me.FrameVenta.Enabled = False
    End Sub
    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub
    ''' <summary>
    ''' Builds the listing query as a UNION ALL of two SELECTs over the same columns. The first
    ''' returns every non-CAPTURA document that matches the status filter and the date range. The
    ''' second returns CAPTURA documents with no date or status-combo filter, so drafts show up
    ''' whatever the range.
    ''' </summary>
    Private Function EstableceSql() As String

        Dim Sql As String
        Dim SqlRegistros As String = ""
        Dim Tipo As String = ""

        ' The NxA check box switches the document type between NCRXANTICIPO and NCI, and both
        ' branches filter on this same type.
        If chkNxA.Checked = True Then
            Tipo = "NCRXANTICIPO"
        Else
            Tipo = "NCI"
        End If

        SqlRegistros = " Select  * From "
        SqlRegistros = SqlRegistros + " ( Select  "
        SqlRegistros = SqlRegistros + " Coalesce(Doc.TempAccion,'') as Accion,Coalesce(Doc.TempAutorizado,'') as Autorizado,doc.id_Sucursal,cve_documento,coalesce(Doc.Referencia,'')Factura,Doc.Fecha,Doc.tipodoc as Tipo,Doc.sEstatus AS ESTATUS,Doc.Referencia, "
        SqlRegistros = SqlRegistros + " doc.serie,doc.numero as Folio ,Doc.Id_Cliente,C.NOMBRE as NombreCliente,C.RFC,doc.id_vendedor,coalesce(doc.version_cfdi,'0') as version_cfdi ,"
        SqlRegistros = SqlRegistros + " Concepto, doc.moneda, doc.tcambio, doc.importe, doc.iva, doc.total, doc.saldodocto,coalesce(cfdi_uuid,'') as cfdi_uuid,coalesce(cfdi_canc_acuse,'') as cfdi_canc_acuse,"
        SqlRegistros = SqlRegistros + " Coalesce(Doc.Poliza,'') as Poliza,Coalesce(Doc.PolizaCancelacion,'') as PolizaCancelacion, "
        SqlRegistros = SqlRegistros + " Doc.fum, Doc.id_usuario "
        SqlRegistros = SqlRegistros + " From CLI_EdoCta Doc   "
        SqlRegistros = SqlRegistros + " inner join  Clientes C on C.id_cliente=Doc.id_cliente  "
        ' Every row is limited to the current company and the chosen document type.
        SqlRegistros = SqlRegistros + " Where Doc.Id_Empresa ='" & Glb_Id_Empresa.Trim() & "' AND Doc.TipoDoc = '" & Tipo & "'"

        If Trim(Me.CboEstatusConsulta.Text) <> "TODOS" And Trim(Me.CboEstatusConsulta.Text) <> "TODAS" And Trim(Me.CboEstatusConsulta.Text) <> "" Then
            SqlRegistros = SqlRegistros + " And Doc.sEstatus       = '" & Trim(Me.CboEstatusConsulta.Text).Replace("'", "''") & "'"
        End If

        SqlRegistros &= " And Doc.sEstatus       <> 'CAPTURA'"

        If Me.CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
            SqlRegistros = SqlRegistros + " And Doc.id_vendedor     = '" & Me.CboVendedorConsulta.SelectedValue.ToString.Trim.Replace("'", "''") & "'"
        End If
        If Me.cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And Me.cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And Me.cboMonedaConsulta.Text.Trim <> "" Then
            ' This filter compares c_Moneda with the selected value, while the status and branch
            ' filters use the displayed text.
            SqlRegistros = SqlRegistros + " And Doc.c_Moneda     = '" & Me.cboMonedaConsulta.SelectedValue & "'"
        End If
        If Me.TxtClienteConsulta.Text.Trim.Length > 0 Then
            SqlRegistros = SqlRegistros + " And Doc.id_cliente     = '" & Me.TxtClienteConsulta.Text.Trim.Replace("'", "''") & "'"
        End If

        ' A nonzero SelectedValue adds the filter, but Id_sucursal is compared with the combo's
        ' displayed text, so that text must equal the stored branch id.
        If Me.CboSucursalConsulta.SelectedValue <> 0 Then
            SqlRegistros = SqlRegistros + " And Doc.Id_sucursal   = '" & Me.CboSucursalConsulta.Text.Trim.Replace("'", "''") & "'"
        End If
        ' The two check boxes replace the date range. The first keeps ACTUALIZAD documents with an
        ' empty cfdi_uuid, and the second keeps CANCELADO documents with an empty cancellation
        ' acknowledgement.
        If chkFactPendTimbrar.Checked Then

            SqlRegistros = SqlRegistros + " AND  coalesce((select cfdi_uuid  from CLI_EdoCta where cve_documento = Doc.cve_documento ),'') =''"
            SqlRegistros = SqlRegistros + " AND Doc.sEstatus='ACTUALIZAD'"
        ElseIf chk_Fact_SinAcuse.Checked Then

            SqlRegistros = SqlRegistros + " AND coalesce((select cfdi_canc_acuse from CLI_EdoCta where cve_documento =  Doc.cve_documento ),'')  =''"
            SqlRegistros = SqlRegistros + " AND Doc.sEstatus='CANCELADO'"

        Else
            ' Start and end dates are widened to whole days. A range of one day becomes that day
            ' from 00:00:00 to 23:59:59.
            SqlRegistros = SqlRegistros + " And Doc.Fecha >= '" & Format(Me.DpFechaIni.Value, "yyyy/MM/dd") & " 00:00:00'"
            SqlRegistros = SqlRegistros + " And Doc.Fecha <= '" & Format(Me.DpFechaFin.Value, "yyyy/MM/dd") & " 23:59:59'"
        End If
        ' The second branch repeats the company, type, salesperson, currency, client and branch
        ' filters, but fixes the status to CAPTURA.
        SqlRegistros &= " union all "
        SqlRegistros &= " Select Coalesce(Doc.TempAccion,'') as Accion,Coalesce(Doc.TempAutorizado,'') as Autorizado,doc.id_Sucursal,cve_documento,coalesce(Doc.Referencia,'')Factura,Doc.Fecha,Doc.tipodoc as Tipo,Doc.sEstatus AS ESTATUS,Doc.Referencia, "
        SqlRegistros &= " doc.serie,doc.numero as Folio ,Doc.Id_Cliente,C.NOMBRE as NombreCliente,C.RFC,doc.id_vendedor,coalesce(doc.version_cfdi,'0') as version_cfdi ,"
        SqlRegistros &= " Concepto, doc.moneda, doc.tcambio, doc.importe, doc.iva, doc.total, doc.saldodocto,coalesce(cfdi_uuid,'') as cfdi_uuid,coalesce(cfdi_canc_acuse,'') as cfdi_canc_acuse,"
        SqlRegistros &= " Coalesce(Doc.Poliza,'') as Poliza,Coalesce(Doc.PolizaCancelacion,'') as PolizaCancelacion, "
        SqlRegistros &= " Doc.fum, Doc.id_usuario "
        SqlRegistros &= " From CLI_EdoCta Doc   "
        SqlRegistros &= " inner join  Clientes C on C.id_cliente=Doc.id_cliente  "
        SqlRegistros &= " Where Doc.Id_Empresa ='" & Glb_Id_Empresa.Trim() & "' AND Doc.TipoDoc = '" & Tipo & "'"
        SqlRegistros &= " And Doc.sEstatus       = 'CAPTURA'"

        If Me.CboVendedorConsulta.Text.Trim.ToUpper <> "TODOS" Then
            SqlRegistros &= " And Doc.id_vendedor     = '" & Me.CboVendedorConsulta.SelectedValue.ToString.Trim.Replace("'", "''") & "'"
        End If
        If Me.cboMonedaConsulta.Text.Trim.ToUpper <> "TODOS" And Me.cboMonedaConsulta.Text.Trim.ToUpper <> "TODAS" And Me.cboMonedaConsulta.Text.Trim <> "" Then
            SqlRegistros &= " And Doc.c_Moneda     = '" & Me.cboMonedaConsulta.SelectedValue & "'"
        End If
        If Me.TxtClienteConsulta.Text.Trim.Length > 0 Then
            SqlRegistros &= " And Doc.id_cliente     = '" & Me.TxtClienteConsulta.Text.Trim.Replace("'", "''") & "'"
        End If

        If Me.CboSucursalConsulta.SelectedValue <> 0 Then
            SqlRegistros &= " And Doc.Id_sucursal   = '" & Me.CboSucursalConsulta.Text.Trim.Replace("'", "''") & "'"
        End If

        ' With either check box set, this branch adds a second status condition next to CAPTURA,
        ' and a row cannot meet both. Only the first branch then returns rows.
        If chkFactPendTimbrar.Checked Then

            SqlRegistros = SqlRegistros + " AND  coalesce((select cfdi_uuid  from CLI_EdoCta where cve_documento = Doc.Cve_Documento ),'') =''"
            SqlRegistros = SqlRegistros + " AND Doc.sEstatus='ACTUALIZAD'"

        ElseIf chk_Fact_SinAcuse.Checked Then

            SqlRegistros = SqlRegistros + " AND coalesce((select cfdi_canc_acuse from CLI_EdoCta where cve_documento = Doc.Cve_Documento ),'')  =''"
            SqlRegistros = SqlRegistros + " AND Doc.sEstatus='CANCELADO'"

        End If

        ' The union is wrapped as derived table Xa so a single ORDER BY can sort both branches by
        ' type, date, branch, status and client.
        SqlRegistros &= ") Xa   Order By Xa.Tipo,Xa.Fecha Asc,Xa.ID_SUCURSAL,Xa.ESTATUS,  Xa.id_Cliente Asc "


        Sql = SqlRegistros

        Return Sql
    End Function
    ''' <summary>
    ''' Runs the EstableceSql query on Glb_cnnServer, rebuilds Grid from the reader and reports the
    ''' row count in the title. Any error jumps to L0, which restores the cursor, closes the reader
    ''' and shows the message.
    ''' </summary>
    Public Sub RellenaGrid()
        On Error GoTo L0
        Dim Sql As String = ""
        Sql = EstableceSql()
        Dim Cmd As SqlCommand = New SqlCommand(Sql, Glb_cnnServer())
        ' The reader is opened before the grid is cleared, so a failing query leaves the previous
        ' rows on screen.
        Dim Dr As SqlDataReader = Cmd.ExecuteReader()
        Dim iRegs As Integer = 0
        Me.Cursor = Cursors.WaitCursor
        Grid.Rows.Clear()

        Dim drStatus As String = ""
        Dim drCFDI_Aceptada As String = ""
        Dim drCFDI_UUID As String = ""
        Dim drCFDI_CancelAcuse As String = ""

        Me.Barra.Value = 0
        If Dr.HasRows Then
            While Dr.Read()
                ' Progress trace: the bar starts at 0. On row 1 Value is set to 0, then Maximum
                ' becomes 1 and Value becomes 1. On row 2 Value is set to 1, then Maximum becomes
                ' 2 and Value becomes 2. The bar therefore ends each row full and its Maximum
                ' grows with the rows read.
                Me.Barra.Value = iRegs

                drStatus = Trim(Dr!Autorizado)
                drCFDI_Aceptada = Trim(Dr!Accion)

                drCFDI_UUID = Trim(Dr!cfdi_uuid)
                drCFDI_CancelAcuse = Trim(Dr!cfdi_canc_acuse)
                ' The 27 values must follow the grid's column order. Amounts are formatted to 2
                ' decimals, Fecha as a date and Fum as date and time.
                Grid.Rows.Add(New Object() {Trim(drCFDI_Aceptada), drStatus, Trim(Dr!id_sucursal), Trim(Dr!cve_documento), Trim(Dr!Factura), Trim(Dr!Tipo), Trim(drCFDI_UUID), Trim(Dr!Estatus), Trim(drCFDI_CancelAcuse), Format(Dr!Fecha, "dd/MM/yyyy"), Trim(Dr!Serie), Trim(Dr!Folio), Trim(Dr!Poliza), Trim(Dr!PolizaCancelacion), Trim(Dr!Id_Cliente), Trim(Dr!NombreCliente), Trim(Dr!Concepto), FormatNumber(Dr!importe, 2), FormatNumber(Dr!iva, 2), FormatNumber(Dr!total, 2), FormatNumber(Dr!saldodocto, 2), Trim(Dr!Moneda), Trim(Dr!Tcambio), Format(Dr!Fum, "dd/MM/yyyy HH:mm:ss"), Trim(Dr!id_Usuario), Trim(Dr!RFC), Trim(Dr!version_cfdi)})

                ' The whole row is colored by status. CAPTURA is light gray, ACTUALIZAD and NORMAL
                ' are light yellow, and CANCELADO and ELIMINADO are black with white text. Any
                ' other status keeps the grid default.
                If Trim(Dr!Estatus).ToString.ToUpper = "CAPTURA" Then

                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGray
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black

                ElseIf Trim(Dr!Estatus).ToString.ToUpper = "ACTUALIZAD" Then
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                ElseIf Trim(Dr!Estatus).ToString.ToUpper = "NORMAL" Then
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                ElseIf Trim(Dr!Estatus).ToString.ToUpper = "CANCELADO" Then
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Black
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                ElseIf UCase(Trim(Dr!Estatus)) = "ELIMINADO" Then
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Black
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                End If
                ' The type, series and folio cells get their own colors on top of the row color:
                ' light yellow with dark blue text for NOTA CREDITO, and sea green with black text
                ' for anything else.
                If Trim(Dr!Tipo) = "NOTA CREDITO" Then
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = Color.LightYellow
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColSerie").Style.BackColor = Color.LightYellow
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColFolio").Style.BackColor = Color.LightYellow
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = Color.DarkBlue
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColSerie").Style.ForeColor = Color.DarkBlue
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColFolio").Style.ForeColor = Color.DarkBlue
                Else
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.BackColor = Color.LightSeaGreen
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColSerie").Style.BackColor = Color.LightSeaGreen
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColFolio").Style.BackColor = Color.LightSeaGreen
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColTipoDocto").Style.ForeColor = Color.Black
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColSerie").Style.ForeColor = Color.Black
                    Me.Grid.Rows(Me.Grid.Rows.Count - 1).Cells("ColFolio").Style.ForeColor = Color.Black
                End If

                iRegs = iRegs + 1
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
            End While
        End If

        Me.Cursor = Cursors.Default
        ' The title shows how many documents were loaded, for example (12) Documentos Encontrados.
        Me.Text = My.Application.Info.ProductName + " (" & iRegs & ") Documentos Encontrados "
        Dr.Close()
        Dr = Nothing
        Exit Sub
' Dr is tested before Close because the error can happen before the reader is created.
L0:
        Me.Cursor = Cursors.Default
        If Dr IsNot Nothing Then Dr.Close()
        Dr = Nothing
        MsgBox(Err.Description(), MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")
    End Sub
    ''' <summary>
    ''' The export runs only after the user confirms. It sends Grid as currently displayed,
    ''' including any rows left from an earlier refresh.
    ''' </summary>
    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The mode must be 1 before ActivaControles runs, because it picks the editable fields from
    ''' it. Reset and ResetTABS then clear the form for a new document.
    ''' </summary>
    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click

        Me.AccionPedidoVenta = 1
        DesActivaAcciones()
        ActivaOpciones()
        ActivaControles()
        Reset()
        ResetTABS()
        DpFecha.Focus()
        Me.Text = My.Application.Info.ProductName + " ( Nuevo DOCUMENTO )"


    End Sub
    ''' <summary>
    ''' Allows editing only for a CAPTURA document that the client has not authorized, then loads it
    ''' and opens the modify-mode fields.
    ''' </summary>
    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click


        If Me.Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        Me.AccionPedidoVenta = 2
        ' Reset runs before the status checks, so the entry fields are cleared even when the
        ' selected document is then rejected.
        Reset()

        ' The key is read from the row of the current cell, so a cell must be selected as well as
        ' the grid being non-empty.
        Me.Cve_DoctoNCR = Trim(Me.Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString)

        ' Index 1 of the returned array holds the document status and index 3 holds the client
        ' authorization flag, where 1 means authorized.
        Dim Estatus() = DameEstatusCLI_EdoCta(Cve_DoctoNCR)
        EstatusPedidoVenta = Estatus(1)

        Dim EstatusCliente As String = Estatus(3).ToString.Trim

        If UCase(Trim(EstatusPedidoVenta)) <> "CAPTURA" Then
            MsgBox("El Documento Seleccionado : " & Trim(Cve_DoctoNCR) & " No Presenta un Estatus de Captura, no es Posible Modificarlo", MsgBoxStyle.Critical, "Estatus Incorrecto")
        ElseIf EstatusCliente.ToString.Trim = "1" Then
            MsgBox("El Documento Seleccionado : " & Trim(Cve_DoctoNCR) & " ya fue autorizado por el Cliente, no es Posible Modificarlo", MsgBoxStyle.Critical, "Estatus Incorrecto")
        Else
            ' Buttons and fields change only when the document loads. Otherwise the mode is
            ' already 2 but the action buttons stay as they were.
            If TraerDatosDocto(Cve_DoctoNCR) Then
                DesActivaAcciones()
                ActivaOpciones()
                ActivaControles()
                ResetTABS()
                Me.Text = My.Application.Info.ProductName + " ( Modificar Documento )"
            Else
                MsgBox("El Documento Seleccionado No Se Localizo, Refresca Datos e Intenta de Nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Read-only view: the mode is set to 3, the document is loaded and the entry frame is
    ''' disabled, while Aceptar and Cancela stay enabled to close the view.
    ''' </summary>
    Private Sub cmdConsultar_Click(sender As Object, e As EventArgs) Handles cmdConsultar.Click

        If Me.Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        Me.AccionPedidoVenta = 3
        Me.Cve_DoctoNCR = Trim(Me.Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColCve_Documento").Value.ToString)
        ' TraerDatosDocto fills the fields before DesActivaControles locks the frame. On failure
        ' only a message is shown and the action buttons remain enabled.
        If TraerDatosDocto(Cve_DoctoNCR) Then
            DesActivaControles()
            ActivaOpciones()
            DesActivaAcciones()
            ResetTABS()
            Me.Text = My.Application.Info.ProductName + " ( Consultando DOCUMENTO )"
        Else
            MsgBox("El DOCUMENTO Seleccionado no se localizo, refresca los datos e intenta de nuevo", MsgBoxStyle.Critical, "DOCUMENTO no Localizado")
        End If
    End Sub

#End Region


End Class
