' Loads a sales document's detail lines, related CFDI and applied payments from SQL Server into
' form-level DataTables. When Aceptar is pressed, it saves the document header and detail through
' stored-procedure wrappers. The three loaders share the connection Glb_cnnServer, and each closes
' its data reader before leaving so that the next command can run on that connection.
' CmdAceptar_Click branches on AccionPedidoVenta: a new document is saved and kept open in
' Modifica mode so its detail can be captured, while a modified document is saved in the order
' header, detail, related CFDI, and then the form is reset. Changing the client is refused while
' any detail line carries a discount ticket.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.[Shared]
Imports System.Data
Partial Public Class frmFacturacionInterCias
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds dtDetallePedidoVta from the facturasdet lines of one movimiento and binds it to
    ''' GridArti. Besides the stored line values, each row gets a computed Disponible quantity and
    ''' the promotion and SAT catalog keys.
    ''' </summary>
    Sub RellenaGridDetalle(ByVal Movimiento As String)
        ' Any runtime error jumps to L0, which restores the cursor, closes the reader if one was
        ' opened and shows the error text. Rows already added to dtDetallePedidoVta before the
        ' failure stay in the table.
        On Error GoTo L0
        Dim sqlSelect As String = ""

        ' Id_Empresa here is Id_Empresa1 turned into '' when null. The left join to alm.Articulos
        ' keeps lines whose article has no catalog row; those come back with blank division, depto
        ' and familia, and with inventariable 1.
        sqlSelect = "    Select coalesce(fd.TicketDscto,'')as TicketDscto,Coalesce(fd.Id_Empresa1,'') Id_Empresa,fd.movimiento,fd.articulo,coalesce(a.division,' ')as division,coalesce(a.depto,' ')as depto,"
        sqlSelect += " coalesce(a.familia,' ') as familia,  fd.concepto,coalesce(a.inventariable,1 ) as inventariable, "
        sqlSelect += " fd.unidadvta,fd.cantidad,fd.cantPendiente,fd.precioventa,coalesce(fd.precio,0) as precio,coalesce(fd.preciolista,0) as preciolista,fd.importe,fd.iva,fd.impuesto,fd.porcdscto,fd.descuento,"
        sqlSelect += " fd.subtotal, coalesce(fd.Id_Precio,0) as Id_Precio, "
        sqlSelect += " fd.id_empleado_comision, "
        sqlSelect += " coalesce(fd.PedidoTaller,'') as PedidoTaller, "
        sqlSelect += " fd.sobrepedido, fd.porc_sobre_pedido,"
        ' Disponible is stock minus reservations: existencia minus the quantities still in taller
        ' orders in 'Captura' minus the quantities on 'COLOCADO' sale orders. For example, 10 in
        ' stock, 3 pedida in taller and 2 colocado gives 5. The first branch is taken only when
        ' Id_Empresa1 is non-null and differs from Id_Empresa, and it then reads the stock of
        ' Id_Empresa1 instead of the document's own company.
        sqlSelect += " Case When Coalesce(Fd.id_empresa1,Fd.id_empresa) <> Fd.id_empresa  Then"
        sqlSelect += " coalesce((Select existencia from existencias e "
        sqlSelect += " where e.id_empresa=Coalesce(fd.id_empresa1,'') and e.tienda=fd.cve_sucursal and e.articulo=fd.articulo),0)  "
        sqlSelect += " -("
        sqlSelect += " coalesce((select  SUM(PEDIDA) from pedidosTallerdet d"
        sqlSelect += " inner join pedidosTaller p on d.pedido=p.pedido "
        sqlSelect += " where tipo in('COTIZACION','ACOND','TALLER') AND P.estatus ='Captura' and d.Articulo=fd.articulo"
        ' In both branches the reservations are summed for the document's own id_empresa and
        ' id_sucursal, even when the stock comes from the other company.
        sqlSelect += " and p.id_empresa=fd.id_empresa and p.id_sucursal =fd.id_sucursal ),0) "
        sqlSelect += " +"
        sqlSelect += " Coalesce((select  SUM(D.CANTIDAD) from FacturasDet d"
        sqlSelect += " inner join Facturas F on F.movimiento=d.movimiento"
        sqlSelect += " where tipodocto ='PEDIDO_VTA'"
        sqlSelect += " AND F.estatus ='COLOCADO' AND d.Articulo=fd.articulo"
        sqlSelect += " and D.id_empresa=Fd.id_empresa and D.id_sucursal =fd.id_sucursal ),0)"
        sqlSelect += " )"
        sqlSelect += " Else "
        sqlSelect += " coalesce((Select existencia from existencias e "
        sqlSelect += " where e.id_empresa=fd.id_empresa and e.tienda=fd.cve_sucursal and e.articulo=fd.articulo),0)  "
        sqlSelect += " -("
        sqlSelect += " coalesce((select  SUM(PEDIDA) from pedidosTallerdet d"
        sqlSelect += " inner join pedidosTaller p on d.pedido=p.pedido "
        sqlSelect += " where tipo in('COTIZACION','ACOND','TALLER') AND P.estatus ='Captura' and d.Articulo=fd.articulo"
        ' This branch matches the first one except that existencias is filtered by fd.id_empresa.
        ' A null Id_Empresa1 makes the Coalesce equal to id_empresa, so it lands here.
        sqlSelect += " and p.id_empresa=fd.id_empresa and p.id_sucursal =fd.id_sucursal ),0) "
        sqlSelect += " +"
        sqlSelect += " Coalesce((select  SUM(D.CANTIDAD) from FacturasDet d"
        sqlSelect += " inner join Facturas F on F.movimiento=d.movimiento"
        sqlSelect += " where tipodocto ='PEDIDO_VTA'"
        sqlSelect += " AND F.estatus ='COLOCADO' AND d.Articulo=fd.articulo"
        sqlSelect += " and D.id_empresa=Fd.id_empresa and D.id_sucursal =fd.id_sucursal ),0)"
        sqlSelect += " )"
        sqlSelect += " End  Disponible ,"
        sqlSelect += " coalesce(fd.c_ClaveUnidad,'') as c_ClaveUnidad,"
        sqlSelect += " coalesce(fd.c_ClaveProdServ,'') as c_ClaveProdServ,"
        sqlSelect += " coalesce(fd.c_Impuesto,'') as c_Impuesto,"
        sqlSelect += " coalesce(fd.c_TipoFactor,'') as c_TipoFactor,"
        sqlSelect += " coalesce(fd.c_Tasa,0) as c_Tasa,"
        sqlSelect += "coalesce(retencion,0)retencion,coalesce(impretencion,0.0)impretencion,"
        sqlSelect += " coalesce(fd.c_ImpuestoR,'') as c_ImpuestoR,"
        sqlSelect += " coalesce(fd.c_TipoFactorR,'') as c_TipoFactorR,"
        sqlSelect += " coalesce(fd.c_TasaR,0) as c_TasaR,Coalesce(TicketDscto,'')TicketDscto, "
        sqlSelect += " iTienePromo, TipoPromo ,ClavePromo,OpcionPromo, Id_Promo"
        sqlSelect += " from facturasdet fd left join"
        sqlSelect += " alm.Articulos a on fd.articulo=a.articulo "
        ' The movimiento is passed as a parameter, not concatenated, so its text cannot change the
        ' statement.
        sqlSelect &= " where fd.movimiento = @Movimiento"

        Dim cmdDetalle As New SqlClient.SqlCommand(sqlSelect, Glb_cnnServer)
        cmdDetalle.Parameters.AddWithValue("@Movimiento", Movimiento)
        Dim drDetalle As SqlClient.SqlDataReader


        ' The reader stays open on the shared connection until Close. Unless the connection allows
        ' multiple active result sets, no other command can run on Glb_cnnServer until this reader
        ' is closed.
        drDetalle = cmdDetalle.ExecuteReader()
        Dim RegistrosGrid As Integer = 0


        Me.Cursor = Cursors.WaitCursor
        lblMensaje.Text = ""
        ' Clearing first means an empty result leaves an empty grid and a row count of 0 instead
        ' of the previous document's lines.
        dtDetallePedidoVta.Rows.Clear()

        If drDetalle.HasRows Then
            While drDetalle.Read
                RowTemDetalle = dtDetallePedidoVta.NewRow
                RowTemDetalle("TicketDscto") = Trim(drDetalle("TicketDscto"))
                RowTemDetalle("movimiento") = Trim(drDetalle("movimiento"))
                RowTemDetalle("Division") = drDetalle("Division").ToString.Trim
                RowTemDetalle("Depto") = drDetalle("Depto").ToString.Trim
                RowTemDetalle("Familia") = drDetalle("Familia").ToString.Trim
                RowTemDetalle("Inventariable") = drDetalle("Inventariable")
                RowTemDetalle("SobrePedido") = drDetalle("SobrePedido")
                RowTemDetalle("Porc_Sobre_Pedido") = drDetalle("porc_sobre_pedido")
                ' Keeps the company whose stock fed Disponible, or '' when the line has no second
                ' company.
                RowTemDetalle("Id_EmpresaExistencia") = Trim(drDetalle("Id_Empresa"))
                RowTemDetalle("CodigoArticulo") = Trim(drDetalle("articulo"))
                RowTemDetalle("Descripcion") = drDetalle("concepto").ToString.Trim
                RowTemDetalle("unidadvta") = Trim(drDetalle("unidadvta"))
                RowTemDetalle("cantidad") = drDetalle("cantidad")
                RowTemDetalle("CantPendiente") = drDetalle("CantPendiente")

                ' Non-inventariable articles report their own quantity as available, so the stock
                ' figure from the query is ignored for them.
                If drDetalle("Inventariable") = 0 Then
                    RowTemDetalle("Disponible") = drDetalle("cantidad")
                Else
                    RowTemDetalle("Disponible") = drDetalle("Disponible")
                End If

                RowTemDetalle("preciovta") = Trim(drDetalle("precioventa"))
                RowTemDetalle("precio") = Trim(drDetalle("precio"))
                RowTemDetalle("iva") = drDetalle("iva")
                RowTemDetalle("impiva") = drDetalle("impuesto")
                RowTemDetalle("importe") = drDetalle("importe")
                RowTemDetalle("porcdscto") = drDetalle("porcdscto")
                RowTemDetalle("dscto") = drDetalle("descuento")
                RowTemDetalle("ret") = drDetalle("retencion")
                RowTemDetalle("impret") = drDetalle("impretencion")
                RowTemDetalle("subtotal") = drDetalle("subtotal")
                RowTemDetalle("preciolista") = drDetalle("preciolista")
                RowTemDetalle("id_precio") = drDetalle("Id_Precio")
                RowTemDetalle("id_empleado") = drDetalle("id_empleado_comision")
                RowTemDetalle("PedidoTaller") = drDetalle("PedidoTaller")
                RowTemDetalle("c_ClaveUnidad") = drDetalle("c_ClaveUnidad")
                RowTemDetalle("c_ClaveProdServ") = drDetalle("c_ClaveProdServ")
                RowTemDetalle("c_Impuesto") = drDetalle("c_Impuesto")
                RowTemDetalle("c_TipoFactor") = drDetalle("c_TipoFactor")
                RowTemDetalle("c_Tasa") = drDetalle("c_Tasa")
                RowTemDetalle("c_ImpuestoR") = drDetalle("c_ImpuestoR")
                RowTemDetalle("c_TipoFactorR") = drDetalle("c_TipoFactorR")
                RowTemDetalle("c_TasaR") = drDetalle("c_TasaR")
                RowTemDetalle("TicketDscto") = drDetalle("TicketDscto")
                RowTemDetalle("iTienePromo") = drDetalle("iTienePromo")
                RowTemDetalle("TipoPromo") = drDetalle("TipoPromo")
                RowTemDetalle("ClavePromo") = drDetalle("ClavePromo")
                RowTemDetalle("OpcionPromo") = drDetalle("OpcionPromo")
                RowTemDetalle("Id_Promo") = drDetalle("Id_Promo")
                dtDetallePedidoVta.Rows.Add(RowTemDetalle)

            End While

        End If

        Me.Cursor = Cursors.Default
        ' Binding happens after the fill loop and only once, whether rows were found or not.
        GridArti.DataSource = dtDetallePedidoVta
        RegistrosGrid = dtDetallePedidoVta.Rows.Count
        ' Fills the progress bar and puts the line count in the window title, for example "(3)
        ' Renglones" for three detail rows.
        Barra.Value = Barra.Maximum
        Me.Text = My.Application.Info.ProductName & " (" & RegistrosGrid & ") Renglones "

        ' Closing the reader frees the shared connection for the other loaders, which reuse it
        ' right away.
        drDetalle.Close()
        drDetalle = Nothing
        Exit Sub
' Error exit shared by every statement after On Error. drDetalle may still be Nothing if
' ExecuteReader itself failed, hence the check before Close.
L0:
        Me.Cursor = Cursors.Default
        If drDetalle IsNot Nothing Then drDetalle.Close()
        drDetalle = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGridDetalle )")
    End Sub
    ''' <summary>
    ''' Loads the CFDI related to one movimiento into dtRelCfdi, binds them to listCfdiRelacionados
    ''' with the related document as text and its UUID as value, and selects the relation type in
    ''' cboTipoRelacionCFDI.
    ''' </summary>
    Public Sub TraerListCFDIRelacionados(ByVal Movimiento As String)
        On Error GoTo L0
        Dim sqlSelect As String = ""

        sqlSelect = "  Select Cve_Documento,Cve_Documento_Rel,UUID_Rel,c_TipoRelacion "
        sqlSelect += " FROM Cli_CFDI_Relacionados   "
        sqlSelect &= " where Cve_Documento = @Movimiento"

        Dim cmdDetalle As New SqlClient.SqlCommand(sqlSelect, Glb_cnnServer)
        cmdDetalle.Parameters.AddWithValue("@Movimiento", Movimiento)
        Dim drDetalle As SqlClient.SqlDataReader


        drDetalle = cmdDetalle.ExecuteReader()
        Dim rowRel As DataRow
        Dim cTipoRel As String

        dtRelCfdi.Rows.Clear()

        If drDetalle.HasRows Then
            While drDetalle.Read
                rowRel = dtRelCfdi.NewRow
                ' Columns are set by position, so dtRelCfdi must hold Cve_Documento,
                ' Cve_Documento_Rel and UUID_Rel as its first three columns in this order.
                rowRel(0) = drDetalle("Cve_Documento")
                rowRel(1) = drDetalle("Cve_Documento_Rel")
                rowRel(2) = drDetalle("UUID_Rel")

                dtRelCfdi.Rows.Add(rowRel)
                ' Only one relation type is kept. Each row overwrites it, so with several rows the
                ' last one read decides the combo selection.
                cTipoRel = drDetalle("c_TipoRelacion")
            End While
            ' DisplayMember and ValueMember are set after DataSource, and they name columns of
            ' dtRelCfdi, which must exist under these names.
            listCfdiRelacionados.DataSource = dtRelCfdi
            listCfdiRelacionados.DisplayMember = "Cve_Documento_Rel"
            listCfdiRelacionados.ValueMember = "UUID_Rel"
        Else
            ' With no related CFDI the list is unbound, while dtRelCfdi has still been emptied
            ' above.
            listCfdiRelacionados.DataSource = Nothing

        End If
        ' The combo is set only when a relation type was read and the combo already has items. A
        ' value not among its items leaves the selection as SelectedValue resolves it.
        If Len(Trim(cTipoRel)) > 0 Then
            If cboTipoRelacionCFDI.Items.Count > 0 Then
                cboTipoRelacionCFDI.SelectedValue = cTipoRel
            End If
        End If

        drDetalle.Close()
        drDetalle = Nothing
        Exit Sub
L0:
        Me.Cursor = Cursors.Default
        If drDetalle IsNot Nothing Then drDetalle.Close()
        drDetalle = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerListCFDIRelacionados )")
    End Sub
    ''' <summary>
    ''' Loads the payments applied to one movimiento of the current company into dtAplicaciones.
    ''' Each row holds the applied document, its remaining balance and the amount applied, the last
    ''' two as formatted text.
    ''' </summary>
    Public Sub TraerAnticipos(ByVal Movimiento As String)
        On Error GoTo L0
        Dim sqlSelect As String = ""

        ' The balance comes from CLI_EdoCta for the applied document and is made positive. For
        ' example, a saldodocto of -1500.5 becomes 1500.5, shown as 1,500.50 under an
        ' English-style number format.
        sqlSelect = "  select cve_aplico,abono,(select case when saldodocto<0 then saldodocto*-1 else  saldodocto end  "
        sqlSelect += " from CLI_EdoCta d where d.id_empresa=a.id_empresa and d.cve_documento= a.cve_aplico) saldodocto "
        sqlSelect += " from cliaplicacion a "
        sqlSelect &= " Where a.id_empresa= @Id_Empresa"
        sqlSelect &= " and a.cve_documento= @Movimiento"

        Dim cmdApl As New SqlClient.SqlCommand(sqlSelect, Glb_cnnServer)
        ' Only applications of the company in Glb_Id_Empresa are read, even if the movimiento
        ' exists under other companies.
        cmdApl.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa)
        cmdApl.Parameters.AddWithValue("@Movimiento", Movimiento)
        Dim drApl As SqlClient.SqlDataReader


        drApl = cmdApl.ExecuteReader()
        Dim rowRel As DataRow


        dtAplicaciones.Rows.Clear()
        rowRel = dtAplicaciones.NewRow
        If drApl.HasRows Then
            While drApl.Read
                rowRel = dtAplicaciones.NewRow
                rowRel(0) = drApl("cve_aplico")
                ' CDec of a null balance, which happens when CLI_EdoCta has no row for cve_aplico,
                ' raises an error and sends control to L0. Rows added before that point are kept.
                rowRel(1) = Format(CDec(drApl("saldodocto")), "N2")
                rowRel(2) = Format(CDec(drApl("abono")), "N2")

                dtAplicaciones.Rows.Add(rowRel)

            End While

        End If

        ' Calls the list's Click handler directly, with empty event args, once dtAplicaciones has
        ' been reloaded, so whatever that handler refreshes sees the new data.
        listCfdiRelacionados_Click(Me, System.EventArgs.Empty)

        drApl.Close()
        drApl = Nothing
        Exit Sub
L0:
        Me.Cursor = Cursors.Default
        If drApl IsNot Nothing Then drApl.Close()
        drApl = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerTraerAnticipos )")
    End Sub
    ''' <summary>
    ''' Saves the document shown on the form. In Nueva or Modifica mode it validates the header
    ''' fields first, stopping at the first one missing. It then packs the header into a string
    ''' array and calls the insert or modify wrapper that matches AccionPedidoVenta.
    ''' </summary>
    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click

        ' Validation runs only in these two modes. In any other mode the checks are skipped, the
        ' Select below matches no case, and the form goes straight to the reset at the end.
        If AccionPedidoVenta = AccionesFacturasVta.Nueva Or AccionPedidoVenta = AccionesFacturasVta.Modifica Then
            If Me.cboTipoDocumento.Text.Trim.Length <= 0 Then
                MsgBox("Debes especificar el tipo de documento Para Continuar", MsgBoxStyle.Critical, "Tipo de Documento no valido")
                cboTipoDocumento.Focus()
                Exit Sub
            End If
            If Me.TxtCliente.Text.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una cotizacion sin haber especificado el cliente, Verifica Codigo de Cliente Para Continuar", MsgBoxStyle.Critical, "Cliente Incorrecto para Cotizacion")
                TxtCliente.Focus()
                Exit Sub
            End If
            If Glb_Id_Empresa.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una cotizacion sin haber especificado la Empresa, Favor de Verificar", MsgBoxStyle.Critical, "Empresa Incorrecta")
                Exit Sub
            End If
            If Me.cboSucursal.Text.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una cotizacion sin haber especificado la sucursal, Favor de Verificar", MsgBoxStyle.Critical, "Sucursal Incorrecta")
                cboSucursal.Focus()
                Exit Sub
            End If
            If Me.TxtConcepto.Text.Trim.Length <= 0 Then
                MsgBox("El Campo Concepto es obligatorio", MsgBoxStyle.Critical, "Concepto Incorrecto")
                TxtConcepto.Focus()
                Exit Sub
            End If
            ' A combo passes only when it shows text and also has a non-blank SelectedValue, so
            ' text typed without picking an item is rejected.
            If Me.CboVendedor.Text.Trim.Length <= 0 Or Len(RTrim(Me.CboVendedor.SelectedValue)) <= 0 Then
                MsgBox("Debes especificar un Agente de Ventas", MsgBoxStyle.Critical, "Agente de Ventas Incorrecto")
                CboVendedor.Focus()
                Exit Sub
            End If
            ' On a missing due date or term, focus goes to DpFecha, the document date picker, not
            ' to the empty field.
            If Me.txtFechaVence.Text.Trim.Length <= 0 Then
                MsgBox("La Fecha de vencimiento no es valida", MsgBoxStyle.Critical, "Fecha de Vencimiento Incorrecta")
                DpFecha.Focus()
                Exit Sub
            End If
            If txtPlazo.Text.Trim.Length <= 0 Then
                MsgBox("El Plazo no ha sido especificado", MsgBoxStyle.Critical, "Plazo de Credito Incorrecto")
                DpFecha.Focus()
                Exit Sub
            End If
            If Me.cboUsoCfdi.Text.Trim.Length <= 0 Or Len(RTrim(Me.cboUsoCfdi.SelectedValue)) <= 0 Then
                MsgBox("El Uso de CFDI no ha sido especificado", MsgBoxStyle.Critical, "Uso de CFDI Incorrecto")
                cboUsoCfdi.Focus()
                Exit Sub
            End If
            If Me.CboMetodoPago.Text.Trim.Length <= 0 Or Len(RTrim(Me.CboMetodoPago.SelectedValue)) <= 0 Then
                MsgBox("El Metodo de Pago no ha sido especificado", MsgBoxStyle.Critical, "Metodo de Pago Incorrecto")
                CboMetodoPago.Focus()
                Exit Sub
            End If
            If Me.CboFormaPago.Text.Trim.Length <= 0 Or Len(RTrim(Me.CboFormaPago.SelectedValue)) <= 0 Then
                ' There is no message for a missing payment form: the first list entry is selected
                ' and the save stops, so Aceptar has to be pressed again.
                CboFormaPago.SelectedIndex = 0
                Exit Sub
            End If
            ' The address checks open gBoxDomicilio first, so the empty field is visible when it
            ' receives focus.
            If Len(RTrim(txtCPCli.Text)) <= 0 Then
                MsgBox("El Codigo Postal es Obligatorio", MsgBoxStyle.Critical, "Codigo Postal Incorrecto")
                gBoxDomicilio.Visible = True
                txtCPCli.Focus()
                Exit Sub
            End If
            If Len(RTrim(txtPaisCli.Text)) <= 0 Then
                MsgBox("El Campo Pais es Obligatorio", MsgBoxStyle.Critical, "Pais Incorrecto")
                gBoxDomicilio.Visible = True
                txtPaisCli.Focus()
                Exit Sub
            End If
            If Len(RTrim(txtcPaisCli.Text)) <= 0 Then
                MsgBox("El Campo c_Pais es Obligatorio", MsgBoxStyle.Critical, "c_Pais Incorrecto")
                gBoxDomicilio.Visible = True
                txtcPaisCli.Focus()
                Exit Sub
            End If
            ''Evalua que los datos capturados sean correctos
            ''Valida la opcion elegida y ejecuta la cadena de insercion o modificacion del documento de Ventas
        End If

        ' The wrappers read the header by position: index 0 is the company, 1 the branch, up to
        ' 27. The array has 29 slots because VB bounds are inclusive, and index 28 is left unset.
        Dim Parametros(28) As String
        Parametros(0) = Glb_Id_Empresa.Trim
        Parametros(1) = cboSucursal.Text.Trim
        Parametros(2) = Trim(cboTipoDocumento.Text)
        Parametros(3) = TxtCliente.Text.Trim
        Parametros(4) = TxtConcepto.Text.Trim.ToUpper
        Parametros(5) = CboVendedor.SelectedValue
        ' Both dates go out as yyyy/MM/dd text. The due date is first parsed from the textbox with
        ' CDate, which follows the current culture.
        Parametros(6) = DpFecha.Value.ToString("yyyy/MM/dd")
        Parametros(7) = CDate(txtFechaVence.Text).ToString("yyyy/MM/dd")
        Parametros(8) = txtPlazo.Text
        Parametros(9) = CmbTipoVenta.Text
        Parametros(10) = CboMoneda.SelectedValue
        Parametros(11) = txtTipoCambio.Text
        Parametros(12) = cboUsoCfdi.SelectedValue
        Parametros(13) = CboMetodoPago.SelectedValue
        Parametros(14) = CboFormaPago.SelectedValue

        Parametros(15) = txtCtaBancaria.Text
        Parametros(16) = txtDirCli.Text
        Parametros(17) = txtEntreCallesCli.Text
        Parametros(18) = txtColoniaCli.Text
        Parametros(19) = txtCiudadCli.Text
        Parametros(20) = txtEdoCli.Text
        Parametros(21) = txtcPaisCli.Text
        Parametros(22) = txtCPCli.Text
        Parametros(23) = txtOC.Text.Trim
        Parametros(24) = txtObservaciones.Text.Trim
        Parametros(25) = txtMovimiento.Text
        ' 1 when rbCliente is checked, otherwise 2. IIf returns an Object, which is stored here as
        ' text.
        Parametros(26) = IIf(rbCliente.Checked, 1, 2)
        Parametros(27) = 0

        ' The sizes are only starting values, since each call below replaces the array with the
        ' one returned by the wrapper.
        Dim rArr(4) As String, rArrRel(2) As String

        Select Case AccionPedidoVenta
            Case AccionesFacturasVta.Nueva
                ' The wrapper returns the new movimiento in 0, the folio in 1 and a status in 2,
                ' where Val of 0 counts as success.
                rArr = CLI_SP_InsertaDoctoVta(Parametros)
                If Val(rArr(2)) = 0 Then
                    txtMovimiento.Text = rArr(0)
                    txtFolio.Text = rArr(1)
                    MsgBox(Trim(cboTipoDocumento.Text) & " - " & Trim(txtMovimiento.Text) & "    Dado De Alta Correctamente", MsgBoxStyle.Information, "Registro de Documento")

                    ' Related CFDI and applications are saved only after the insert has produced a
                    ' movimiento, because they are keyed by it. A failure here is reported but
                    ' does not undo the saved document.
                    rArrRel = CLI_SP_ActualizaCFDI_Relacionados(dtRelCfdi, txtMovimiento.Text, cboTipoRelacionCFDI.SelectedValue, dtAplicaciones)
                    If Val(rArrRel(0)) <> 0 Then
                        MsgBox("Error al intentar Relacionar los CFDI de la lista " & Trim(rArrRel(1)), MsgBoxStyle.Information, "Error CFDI Relacionados")
                    End If
                    Me.Cursor = Cursors.Default
                    tabDetalle.Enabled = True
                    tabRefacciones.Enabled = True
                    ' A new document is kept open in edit mode with the detail tabs enabled and
                    ' the document type locked. The Exit Sub skips the reset so detail lines can
                    ' be captured next.
                    AccionPedidoVenta = AccionesFacturasVta.Modifica 'Modificacion de Documento
                    cboTipoDocumento.Enabled = False
                    Exit Sub
                Else
                    MsgBox("El Documento no pudo registrarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "Registro de Documento")
                    Exit Sub
                End If

            Case AccionesFacturasVta.Modifica
                ' Same return layout as the insert: Val(rArr(2)) = 0 means the header was updated.
                rArr = CLI_SP_ModificaDoctoVta(Parametros)

                If Val(rArr(2)) = 0 Then
                    ' Header first, then the detail is compared against dtDetallePedidoVtaTempo.
                    ' Related CFDI are saved only if the detail update returns True. If it returns
                    ' False, a message is shown and the form keeps its data without resetting.
                    If CLI_SP_ModificaDetalleDoctoVtaInterCia(dtDetallePedidoVta, dtDetallePedidoVtaTempo, txtMovimiento.Text.Trim) = True Then
                        MsgBox(Trim(cboTipoDocumento.Text) & " - " & Trim(txtMovimiento.Text) & "  modificado satisfactoriamente", MsgBoxStyle.Information, "Actualizacion del Documento")
                        rArrRel = CLI_SP_ActualizaCFDI_Relacionados(dtRelCfdi, txtMovimiento.Text, cboTipoRelacionCFDI.SelectedValue, dtAplicaciones)
                        If Val(rArrRel(0)) <> 0 Then
                            MsgBox("Error al intentar Relacionar los CFDI de la lista " & Trim(rArrRel(1)), MsgBoxStyle.Information, "Error CFDI Relacionados")
                        End If
                    Else
                        MsgBox("El detalle del documento no se actualizo verifique informacion  ", MsgBoxStyle.Information, "Error al Actualizar Documento")
                        Exit Sub
                    End If


                Else
                    MsgBox("El documento no se actualizo verifique informacion  ", MsgBoxStyle.Information, "Error al Actualizar Documento")
                    Exit Sub
                End If
        End Select

        ' Reached only after a successful modification, or when the mode was neither Nueva nor
        ' Modifica. It leaves edit mode and restores the idle state of the form and its tabs.
        AccionPedidoVenta = AccionesFacturasVta.Nada

        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        ResetTABS()

    End Sub
    ''' <summary>
    ''' Returns True, after warning the user, when any detail row has a non-empty TicketDscto. It
    ''' returns False when the grid is empty.
    ''' </summary>
    Function ValidaSiUsaTicket_Dscto() As Boolean
        ValidaSiUsaTicket_Dscto = False
        If dtDetallePedidoVta.Rows.Count > 0 Then
            ' The DataTable filter expression len(TicketDscto)>0 picks rows with a ticket. Count
            ' over the returned row array gives how many, so one ticketed line is enough to block.
            If dtDetallePedidoVta.Select("len(TicketDscto)>0").Count > 0 Then

                MsgBox("El Documento  tiene relacionado un ticket de Descuento , no es posible cambiar el cliente", MsgBoxStyle.Exclamation, "Atencion ")
                ValidaSiUsaTicket_Dscto = True
                Exit Function
            End If
        End If

    End Function
    ''' <summary>
    ''' On leaving the client box, either loads the entered client's data or, if a discount ticket
    ''' is tied to the detail, puts back the previous client. An empty box clears the client data.
    ''' </summary>
    Private Sub txtCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCliente.LostFocus

        If TxtCliente.Text.Trim.Length > 0 Then
            If Not ValidaSiUsaTicket_Dscto() Then
                ' The client is loaded only while editing. The client-by-branch data is read
                ' first, then the salesperson combo is refilled for that client and branch, and
                ' CargaDatosCliente runs last.
                If AccionPedidoVenta = AccionesFacturasVta.Nueva Or AccionPedidoVenta = AccionesFacturasVta.Modifica Then
                    ''Evalua que los datos capturados sean correctos
                    ''Valida la opcion elegida y ejecuta la cadena de insercion o modificacion del documento de Ventas
                    CLI_SP_TraerDatosxClientexSucursal(Trim(cboSucursal.Text), Trim(TxtCliente.Text))
                    pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(cboSucursal.Text))
                    CargaDatosCliente()
                End If
            Else
                ' Puts back Glb_IdCliente_Ant, so the client of a document with discount tickets
                ' cannot be changed from this box.
                TxtCliente.Text = Glb_IdCliente_Ant

            End If
        Else
            ' An emptied client box clears the client data through resetCliente, with no ticket
            ' check.
            resetCliente()
        End If



    End Sub
End Class
