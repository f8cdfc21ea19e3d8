' Loads one existing sales document from SQL Server into the form and saves it again when the
' accept button is pressed. RellenaGridDetalle fills dtDetallePedidoVta with the document's lines
' and binds it to GridArti. TraerListCFDIRelacionados fills dtRelCfdi with related CFDI entries,
' and TraerAnticipos fills dtAplicaciones with applied advances. CmdAceptar_Click passes those
' same tables to the save routines. AccionPedidoVenta selects the mode: 1 inserts a header and
' switches to 2 so lines can be added, and 2 updates header, lines and relations before resetting
' the form. Leaving the customer box reloads customer data, but only when no line carries a
' discount ticket.
Imports System.Data.SqlClient

Partial Public Class frmRemisionesInterCias
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds dtDetallePedidoVta from every facturasdet row of the given movement, computing
    ''' per-line availability. Any runtime error jumps to Errores, which restores the cursor, closes
    ''' the reader and shows the message instead of raising it.
    ''' </summary>
    Public Sub RellenaGridDetalle(ByVal Movimiento As String)
        On Error GoTo Errores
        Dim StrSql As String

        ' The left join to alm.Articulos keeps lines whose article has no catalog row. For those
        ' lines, division, depto and familia become a single space and inventariable becomes 1.
        StrSql = "    Select coalesce(fd.TicketDscto,'')as TicketDscto,Coalesce(fd.Id_Empresa1,'') Id_Empresa,fd.movimiento,fd.articulo,coalesce(a.division,' ')as division,coalesce(a.depto,' ')as depto,"
        StrSql = StrSql + " coalesce(a.familia,' ') as familia,  fd.concepto,coalesce(a.inventariable,1 ) as inventariable, "
        StrSql = StrSql + " fd.unidadvta,fd.cantidad,fd.cantPendiente,fd.precioventa,coalesce(fd.precio,0) as precio,coalesce(fd.preciolista,0) as preciolista,fd.importe,fd.iva,fd.impuesto,fd.porcdscto,fd.descuento,"
        StrSql = StrSql + " fd.subtotal, coalesce(fd.Id_Precio,0) as Id_Precio, "
        StrSql = StrSql + " fd.id_empleado_comision, "
        StrSql = StrSql + " coalesce(fd.PedidoTaller,'') as PedidoTaller, "
        StrSql = StrSql + " fd.sobrepedido, fd.porc_sobre_pedido,"

        ' Disponible is stock in store cve_sucursal minus quantities committed in captured
        ' workshop orders and placed PEDIDO_VTA orders for the same company and branch. For
        ' example, stock 10, workshop 3 and orders 2 gives 5; a missing stock row counts as 0,
        ' giving -5.
        StrSql = StrSql + " Case When Coalesce(Fd.id_empresa1,'') <> Fd.id_empresa  Then"

        StrSql = StrSql + " coalesce((Select existencia from existencias e "
        StrSql = StrSql + " where e.id_empresa=Coalesce(fd.id_empresa1,'') and e.tienda=fd.cve_sucursal and e.articulo=fd.articulo),0)  "


        StrSql = StrSql + " -("

        StrSql = StrSql + " coalesce((select  SUM(PEDIDA) from pedidosTallerdet d"
        StrSql = StrSql + " inner join pedidosTaller p on d.pedido=p.pedido "
        StrSql = StrSql + " where tipo in('COTIZACION','ACOND','TALLER') AND P.estatus ='Captura' and d.Articulo=fd.articulo"
        StrSql = StrSql + " and p.id_empresa=fd.id_empresa and p.id_sucursal =fd.id_sucursal ),0) "

        StrSql = StrSql + " +"

        StrSql = StrSql + " Coalesce((select  SUM(D.CANTIDAD) from FacturasDet d"
        StrSql = StrSql + " inner join Facturas F on F.movimiento=d.movimiento"
        StrSql = StrSql + " where tipodocto ='PEDIDO_VTA'"
        StrSql = StrSql + " AND F.estatus ='COLOCADO' AND d.Articulo=fd.articulo"
        StrSql = StrSql + " and D.id_empresa=Fd.id_empresa and D.id_sucursal =fd.id_sucursal ),0)"


        StrSql = StrSql + " )"

        StrSql = StrSql + " Else "

        StrSql = StrSql + " coalesce((Select existencia from existencias e "
        StrSql = StrSql + " where e.id_empresa=fd.id_empresa and e.tienda=fd.cve_sucursal and e.articulo=fd.articulo),0)  "


        StrSql = StrSql + " -("

        StrSql = StrSql + " coalesce((select  SUM(PEDIDA) from pedidosTallerdet d"
        StrSql = StrSql + " inner join pedidosTaller p on d.pedido=p.pedido "
        StrSql = StrSql + " where tipo in('COTIZACION','ACOND','TALLER') AND P.estatus ='Captura' and d.Articulo=fd.articulo"
        StrSql = StrSql + " and p.id_empresa=fd.id_empresa and p.id_sucursal =fd.id_sucursal ),0) "

        StrSql = StrSql + " +"

        StrSql = StrSql + " Coalesce((select  SUM(D.CANTIDAD) from FacturasDet d"
        StrSql = StrSql + " inner join Facturas F on F.movimiento=d.movimiento"
        StrSql = StrSql + " where tipodocto ='PEDIDO_VTA'"
        StrSql = StrSql + " AND F.estatus ='COLOCADO' AND d.Articulo=fd.articulo"
        StrSql = StrSql + " and D.id_empresa=Fd.id_empresa and D.id_sucursal =fd.id_sucursal ),0)"


        StrSql = StrSql + " )"

        StrSql = StrSql + " End  Disponible ,"


        StrSql = StrSql + " coalesce(fd.c_ClaveUnidad,'') as c_ClaveUnidad,"
        StrSql = StrSql + " coalesce(fd.c_ClaveProdServ,'') as c_ClaveProdServ,"
        StrSql = StrSql + " coalesce(fd.c_Impuesto,'') as c_Impuesto,"
        StrSql = StrSql + " coalesce(fd.c_TipoFactor,'') as c_TipoFactor,"
        StrSql = StrSql + " coalesce(fd.c_Tasa,0) as c_Tasa,"
        StrSql = StrSql + "coalesce(retencion,0)retencion,coalesce(impretencion,0.0)impretencion,"
        StrSql = StrSql + " coalesce(fd.c_ImpuestoR,'') as c_ImpuestoR,"
        StrSql = StrSql + " coalesce(fd.c_TipoFactorR,'') as c_TipoFactorR,"
        StrSql = StrSql + " coalesce(fd.c_TasaR,0) as c_TasaR,Coalesce(TicketDscto,'')TicketDscto, "
        StrSql = StrSql + " iTienePromo, TipoPromo ,ClavePromo,OpcionPromo, Id_Promo"
        StrSql = StrSql + " from facturasdet fd left join"
        StrSql = StrSql + " alm.Articulos a on fd.articulo=a.articulo "
        StrSql = StrSql + " where fd.movimiento = @Movimiento"

        ' Runs on the shared Glb_cnnServer connection, which must already be open because
        ' ExecuteReader does not open it.
        Dim cmd As New SqlCommand(StrSql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Movimiento", Movimiento)
        Dim Dr As SqlDataReader
        Dr = cmd.ExecuteReader

        Dim Pagina As Integer = 0

        Me.Cursor = Cursors.WaitCursor

        ' Clearing first makes a reload replace the lines instead of appending them. A movement
        ' with no lines leaves an empty grid and a title count of 0.
        dtDetallePedidoVta.Rows.Clear()
        If Dr.HasRows Then
            Do While Dr.Read
                RowTemDetalle = dtDetallePedidoVta.NewRow
                RowTemDetalle("TicketDscto") = Trim(Dr("TicketDscto"))
                RowTemDetalle("movimiento") = Trim(Dr("movimiento"))
                RowTemDetalle("Division") = Dr("Division").ToString.Trim
                RowTemDetalle("Depto") = Dr("Depto").ToString.Trim
                RowTemDetalle("Familia") = Dr("Familia").ToString.Trim
                RowTemDetalle("Inventariable") = Dr("Inventariable")
                RowTemDetalle("SobrePedido") = Dr("SobrePedido")
                RowTemDetalle("Porc_Sobre_Pedido") = Dr("porc_sobre_pedido")
                ' The query's Id_Empresa column is the coalesced fd.Id_Empresa1, not
                ' fd.id_empresa. So the row records the company that Disponible's stock lookup may
                ' have used.
                RowTemDetalle("Id_EmpresaExistencia") = Trim(Dr("Id_Empresa"))
                RowTemDetalle("CodigoArticulo") = Trim(Dr("articulo"))
                RowTemDetalle("Descripcion") = Dr("concepto").ToString.Trim
                RowTemDetalle("unidadvta") = Trim(Dr("unidadvta"))
                RowTemDetalle("cantidad") = Dr("cantidad")
                RowTemDetalle("CantPendiente") = Dr("CantPendiente")
                ' Non-inventory articles report their own ordered quantity as available, ignoring
                ' the stock calculation. Articles missing from the catalog default to 1 and use
                ' the computed figure.
                If Dr("Inventariable") = 0 Then
                    RowTemDetalle("Disponible") = Dr("cantidad")
                Else
                    RowTemDetalle("Disponible") = Dr("Disponible")
                End If

                RowTemDetalle("preciovta") = Trim(Dr("precioventa"))
                RowTemDetalle("precio") = Trim(Dr("precio"))
                RowTemDetalle("iva") = Dr("iva")
                RowTemDetalle("impiva") = Dr("impuesto")
                RowTemDetalle("importe") = Dr("importe")
                RowTemDetalle("porcdscto") = Dr("porcdscto")
                RowTemDetalle("dscto") = Dr("descuento")
                RowTemDetalle("ret") = Dr("retencion")
                RowTemDetalle("impret") = Dr("impretencion")
                RowTemDetalle("subtotal") = Dr("subtotal")
                RowTemDetalle("preciolista") = Dr("preciolista")
                RowTemDetalle("id_precio") = Dr("Id_Precio")
                RowTemDetalle("id_empleado") = Dr("id_empleado_comision")
                RowTemDetalle("PedidoTaller") = Dr("PedidoTaller")

                RowTemDetalle("c_ClaveUnidad") = Dr("c_ClaveUnidad")
                RowTemDetalle("c_ClaveProdServ") = Dr("c_ClaveProdServ")
                RowTemDetalle("c_Impuesto") = Dr("c_Impuesto")
                RowTemDetalle("c_TipoFactor") = Dr("c_TipoFactor")
                RowTemDetalle("c_Tasa") = Dr("c_Tasa")
                RowTemDetalle("c_ImpuestoR") = Dr("c_ImpuestoR")
                RowTemDetalle("c_TipoFactorR") = Dr("c_TipoFactorR")
                RowTemDetalle("c_TasaR") = Dr("c_TasaR")
                ' This second assignment to TicketDscto is the one the row keeps, so the stored
                ' value is untrimmed. The reader returns the first TicketDscto column when both
                ' share the name.
                RowTemDetalle("TicketDscto") = Dr("TicketDscto")

                RowTemDetalle("iTienePromo") = Dr("iTienePromo")
                RowTemDetalle("TipoPromo") = Dr("TipoPromo")
                RowTemDetalle("ClavePromo") = Dr("ClavePromo")
                RowTemDetalle("OpcionPromo") = Dr("OpcionPromo")
                RowTemDetalle("Id_Promo") = Dr("Id_Promo")

                dtDetallePedidoVta.Rows.Add(RowTemDetalle)

            Loop
        End If


        Me.Cursor = Cursors.Default
        ' The table is bound only after it is complete, so the grid receives all rows in one
        ' binding.
        GridArti.DataSource = dtDetallePedidoVta

        Pagina = dtDetallePedidoVta.Rows.Count
        Barra.Value = Barra.Maximum

        ' The title shows the product name and line count, for example "(3) Renglones" for three
        ' lines.
        Me.Text = My.Application.Info.ProductName & " (" & Pagina & ")" & " Renglones "


        Dr.Close()
        Dr = Nothing

        Exit Sub
Errores:
        Me.Cursor = Cursors.Default
        If Dr IsNot Nothing Then Dr.Close()
        Dr = Nothing

        MsgBox(Err.Description, vbOKOnly, "Error ( RellenaGridDetalle )")


    End Sub

    ''' <summary>
    ''' Loads the CFDI relations of one document into dtRelCfdi by position: document, related
    ''' document, UUID. The list box then shows each related document with its UUID as the value,
    ''' and cboTipoRelacionCFDI gets the relation type.
    ''' </summary>
    Public Sub TraerListCFDIRelacionados(ByVal Movimiento As String)
        Dim relTipoRelacionCfdi As String
        On Error GoTo Errores
        Dim StrSql As String

        StrSql = "  Select Cve_Documento,Cve_Documento_Rel,UUID_Rel,c_TipoRelacion "
        StrSql = StrSql + " FROM Cli_CFDI_Relacionados   "
        StrSql = StrSql + " where Cve_Documento = @Movimiento"

        Dim cmd As New SqlCommand(StrSql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Movimiento", Movimiento)
        Dim Dr As SqlDataReader
        Dr = cmd.ExecuteReader

        dtRelCfdi.Rows.Clear()
        If Dr.HasRows Then
            Do While Dr.Read
                Dim row = dtRelCfdi.NewRow
                row(0) = Dr("Cve_Documento")
                row(1) = Dr("Cve_Documento_Rel")
                row(2) = Dr("UUID_Rel")
                dtRelCfdi.Rows.Add(row)
                ' Each row overwrites the variable, so with several relations the last row read
                ' decides the combo value.
                relTipoRelacionCfdi = Dr("c_TipoRelacion")
            Loop
            listCfdiRelacionados.DataSource = dtRelCfdi
            listCfdiRelacionados.DisplayMember = "Cve_Documento_Rel"
            listCfdiRelacionados.ValueMember = "UUID_Rel"

        Else
            ' With no rows, dtRelCfdi is left empty and unbound; that empty table is what a later
            ' save sends.
            listCfdiRelacionados.DataSource = Nothing
        End If

        ' With no rows the variable stays Nothing; VB's Trim turns that into "" with length 0, so
        ' the combo keeps its current value.
        If Len(Trim(relTipoRelacionCfdi)) > 0 Then
            ' SelectedValue is only set once the combo has items to match against.
            If cboTipoRelacionCFDI.Items.Count > 0 Then
                cboTipoRelacionCFDI.SelectedValue = relTipoRelacionCfdi
            End If
        End If

        Dr.Close()
        Dr = Nothing

        Exit Sub
Errores:
        Me.Cursor = Cursors.Default
        If Dr IsNot Nothing Then Dr.Close()
        Dr = Nothing

        MsgBox(Err.Description, vbOKOnly, "Error ( TraerListCFDIRelacionados )")

    End Sub

    ''' <summary>
    ''' Loads the applications of this document for Glb_Id_Empresa into dtAplicaciones. Each row
    ''' holds the applied document, its balance and the amount applied. The save routine later
    ''' receives this table.
    ''' </summary>
    Public Sub TraerAnticipos(ByVal Movimiento As String)
        On Error GoTo Errores
        Dim StrSql As String

        ' A negative balance is flipped positive, so saldodocto -1500.5 shows as 1,500.50 with the
        ' current culture's separators. If CLI_EdoCta has no row, the value is NULL, and CDec on
        ' it raises an error that reaches Errores.
        StrSql = "  select cve_aplico,abono,(select case when saldodocto<0 then saldodocto*-1 else  saldodocto end  "
        StrSql = StrSql + " from CLI_EdoCta d where d.id_empresa=a.id_empresa and d.cve_documento= a.cve_aplico) saldodocto "
        StrSql = StrSql + " from cliaplicacion a "
        StrSql = StrSql + " Where a.id_empresa = @Id_Empresa"
        StrSql = StrSql + " and a.cve_documento = @Movimiento"

        Dim cmd As New SqlCommand(StrSql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa)
        cmd.Parameters.AddWithValue("@Movimiento", Movimiento)
        Dim Dr As SqlDataReader
        Dr = cmd.ExecuteReader

        dtAplicaciones.Rows.Clear()
        Dim row = dtAplicaciones.NewRow
        If Dr.HasRows Then
            Do While Dr.Read
                row = dtAplicaciones.NewRow
                row(0) = Dr("cve_aplico")
                ' Amounts are stored as "N2" formatted text rather than numbers, so rounding to
                ' two decimals happens here.
                row(1) = Format(CDec(Dr("saldodocto")), "N2")
                row(2) = Format(CDec(Dr("abono")), "N2")
                dtAplicaciones.Rows.Add(row)
            Loop

        End If

        ' Calls the list box click handler directly after loading, even when no applications were
        ' found, so whatever it displays is refreshed.
        listCfdiRelacionados_Click(Me, EventArgs.Empty)

        Dr.Close()
        Dr = Nothing

        Exit Sub
Errores:
        Me.Cursor = Cursors.Default
        If Dr IsNot Nothing Then Dr.Close()
        Dr = Nothing

        MsgBox(Err.Description, vbOKOnly, "Error ( TraerTraerAnticipos )")

    End Sub

    Private Sub CmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAceptar.Click
        ' Validation runs only in modes 1 and 2, in the order shown. It stops at the first missing
        ' field, usually focusing that control; other modes go straight to building parameters.
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then

            If cboTipoDocumento.Text.Trim.Length <= 0 Then
                MsgBox("Debes especificar el tipo de documento Para Continuar", vbCritical, "Tipo de Documento no valido")
                cboTipoDocumento.Focus()
                Exit Sub

            End If

            If TxtCliente.Text.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una cotizacion sin haber especificado el cliente, Verifica Codigo de Cliente Para Continuar", vbCritical, "Cliente Incorrecto para Cotizacion")
                TxtCliente.Focus()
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

            If TxtConcepto.Text.Trim.Length <= 0 Then
                MsgBox("El Campo Concepto es obligatorio", vbCritical, "Concepto Incorrecto")
                TxtConcepto.Focus()
                Exit Sub

            End If

            ' Both the typed text and SelectedValue must be non-empty; text that matches no item
            ' leaves SelectedValue empty and fails here. RTrim(Nothing) gives "", so a missing
            ' value also fails.
            If CboVendedor.Text.Trim.Length <= 0 Or Len(RTrim(CboVendedor.SelectedValue)) <= 0 Then
                MsgBox("Debes especificar un Agente de Ventas", vbCritical, "Agente de Ventas Incorrecto")
                CboVendedor.Focus()
                Exit Sub


            End If

            If txtFechaVence.Text.Trim.Length <= 0 Then
                MsgBox("La Fecha de vencimiento no es valida", vbCritical, "Fecha de Vencimiento Incorrecta")
                DpFecha.Focus()
                Exit Sub
            End If


            If txtPlazo.Text.Trim.Length <= 0 Then
                MsgBox("El Plazo no ha sido especificado", vbCritical, "Plazo de Credito Incorrecto")
                DpFecha.Focus()
                Exit Sub
            End If

            If cboUsoCfdi.Text.Trim.Length <= 0 Or Len(RTrim(cboUsoCfdi.SelectedValue)) <= 0 Then
                MsgBox("El Uso de CFDI no ha sido especificado", vbCritical, "Uso de CFDI Incorrecto")
                cboUsoCfdi.Focus()
                Exit Sub

            End If

            If CboMetodoPago.Text.Trim.Length <= 0 Or Len(RTrim(CboMetodoPago.SelectedValue)) <= 0 Then
                MsgBox("El Metodo de Pago no ha sido especificado", vbCritical, "Metodo de Pago Incorrecto")
                CboMetodoPago.Focus()
                Exit Sub

            End If

            ' Unlike the other checks, an empty payment form shows no message. It selects the
            ' first item and exits, so the user must press accept again.
            If CboFormaPago.Text.Trim.Length <= 0 Or Len(RTrim(CboFormaPago.SelectedValue)) <= 0 Then
                CboFormaPago.SelectedIndex = 0
                Exit Sub

            End If

            ' The address group box is made visible before focusing, so the postal code, country
            ' and c_Pais fields can be reached.
            If Len(RTrim(txtCPCli.Text)) <= 0 Then
                MsgBox("El Codigo Postal es Obligatorio", vbCritical, "Codigo Postal Incorrecto")
                gBoxDomicilio.Visible = True
                txtCPCli.Focus()
                Exit Sub
            End If

            If Len(RTrim(txtPaisCli.Text)) <= 0 Then
                MsgBox("El Campo Pais es Obligatorio", vbCritical, "Pais Incorrecto")
                gBoxDomicilio.Visible = True
                txtPaisCli.Focus()
                Exit Sub
            End If

            If Len(RTrim(txtcPaisCli.Text)) <= 0 Then
                MsgBox("El Campo c_Pais es Obligatorio", vbCritical, "c_Pais Incorrecto")
                gBoxDomicilio.Visible = True
                txtcPaisCli.Focus()
                Exit Sub
            End If

        End If

        ' Parametros(28) has 29 slots, 0 to 28; only 0 to 27 are filled and slot 28 stays Nothing.
        ' Positions must match what the insert and modify routines read.
        Dim Parametros(28) As String

        Parametros(0) = Glb_Id_Empresa.Trim
        Parametros(1) = cboSucursal.Text.Trim
        Parametros(2) = Trim(cboTipoDocumento.Text)
        Parametros(3) = TxtCliente.Text.Trim
        Parametros(4) = TxtConcepto.Text.Trim.ToUpper
        Parametros(5) = CboVendedor.SelectedValue
        Parametros(6) = DpFecha.Value.ToString("yyyy/MM/dd")
        ' CDate parses the due date with the current culture. Both dates are then sent as
        ' yyyy/MM/dd text regardless of culture.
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
        ' IIf returns an Object, stored as "1" when rbCliente is checked and "2" otherwise; the
        ' next slot becomes "0".
        Parametros(26) = IIf(rbCliente.Checked = True, 1, 2)
        Parametros(27) = 0

        Dim resultado(4) As String
        Dim resultCia(2) As String

        ' Any other AccionPedidoVenta value matches no case and falls through to the reset block
        ' without saving.
        Select Case AccionPedidoVenta
            Case 1
                resultado = CLI_SP_InsertaDoctoVta(Parametros)

                ' Val of resultado(2) equal to 0 is read as success; resultado(0) and resultado(1)
                ' then carry the new movement and folio.
                If Val(resultado(2)) = 0 Then
                    txtMovimiento.Text = resultado(0)
                    txtFolio.Text = resultado(1)

                    MsgBox(Trim(cboTipoDocumento.Text) & " - " & Trim(txtMovimiento.Text) & "    Dado De Alta Correctamente", vbInformation, "Registro de Documento")

                    'actualizamos relacion de cfdi
                    resultCia = CLI_SP_ActualizaCFDI_Relacionados(dtRelCfdi, txtMovimiento.Text, cboTipoRelacionCFDI.SelectedValue, dtAplicaciones)
                    ' A relation failure is only reported and does not undo the inserted header.
                    If Val(resultCia(0)) <> 0 Then
                        MsgBox("Error al intentar Relacionar los CFDI de la lista " & Trim(resultCia(1)), vbInformation, "Error CFDI Relacionados")
                    End If

                    Me.Cursor = Cursors.Default
                    tabDetalle.Enabled = True
                    tabRefacciones.Enabled = True
                    ' After an insert the mode becomes 2 and the method exits without resetting.
                    ' The user stays on the new document with the detail tabs enabled, and the
                    ' next accept takes the modify path.
                    AccionPedidoVenta = 2
                    cboTipoDocumento.Enabled = False

                    Exit Sub

                Else

                    MsgBox("El Documento no pudo registrarse Correctamente, verifique informacion e intente nuevamente ", vbInformation, "Registro de Documento")

                    Exit Sub
                End If

            Case 2
                resultado = CLI_SP_ModificaDoctoVta(Parametros)

                If Val(resultado(2)) = 0 Then

                    ' The header is saved first, then the lines are reconciled against
                    ' dtDetallePedidoVtaTempo. Relations are only saved when the detail update
                    ' returns True; otherwise a message is shown and the form keeps its data.
                    If CLI_SP_ModificaDetalleDoctoVtaInterCia(dtDetallePedidoVta, dtDetallePedidoVtaTempo, txtMovimiento.Text.Trim) = True Then
                        MsgBox(Trim(cboTipoDocumento.Text) & " - " & Trim(txtMovimiento.Text) & "  modificado satisfactoriamente", vbInformation, "Actualizacion del Documento")
                        resultCia = CLI_SP_ActualizaCFDI_Relacionados(dtRelCfdi, txtMovimiento.Text, cboTipoRelacionCFDI.SelectedValue, dtAplicaciones)
                        ' A relation failure here is reported but still lets the form reset below.
                        If Val(resultCia(0)) <> 0 Then
                            MsgBox("Error al intentar Relacionar los CFDI de la lista " & Trim(resultCia(1)), vbInformation, "Error CFDI Relacionados")
                        End If
                    Else
                        MsgBox("El detalle del documento no se actualizo verifique informacion  ", vbInformation, "Error al Actualizar Documento")
                        Exit Sub
                    End If

                Else
                    MsgBox("El documento no se actualizo verifique informacion  ", vbInformation, "Error al Actualizar Documento")

                    Exit Sub

                End If

        End Select
        ' This is reached after a successful modification or when no case matched. The mode is
        ' zeroed before the reset helpers run.
        AccionPedidoVenta = 0
        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        ResetTABS()

    End Sub

    ''' <summary>
    ''' Returns True, after warning, when any line has a non-empty TicketDscto. An empty table
    ''' returns False without evaluating the filter.
    ''' </summary>
    Public Function ValidaSiUsaTicket_Dscto() As Boolean
        ValidaSiUsaTicket_Dscto = False
        If dtDetallePedidoVta.Rows.Count > 0 Then
            If dtDetallePedidoVta.Select("len(TicketDscto)>0").Count > 0 Then
                MsgBox("El Documento  tiene relacionado un ticket de Descuento , no es posible cambiar el cliente", vbExclamation, "Atencion ")
                ValidaSiUsaTicket_Dscto = True
            End If
        End If
    End Function

    ''' <summary>
    ''' An empty customer box clears customer data. A non-empty one in modes 1 or 2 loads the
    ''' customer's data for the branch, fills the vendor combo filtered by customer and branch, and
    ''' applies it. If a discount ticket exists, the previous customer Glb_IdCliente_Ant is put back
    ''' instead.
    ''' </summary>
    Private Sub txtCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCliente.LostFocus

        If TxtCliente.Text.Trim.Length > 0 Then

            If ValidaSiUsaTicket_Dscto() = False Then
                If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
                    CLI_SP_TraerDatosxClientexSucursal(Trim(cboSucursal.Text), Trim(TxtCliente.Text))

                    pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(cboSucursal.Text))

                    CargaDatosCliente()
                End If
            Else
                TxtCliente.Text = Glb_IdCliente_Ant

            End If

        Else
            resetCliente()
        End If
    End Sub
End Class
