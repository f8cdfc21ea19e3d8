' Loads one sales document's detail lines, related CFDIs and applied payments into form-level
' DataTables bound to the grid and lists, and saves the document header through stored-procedure
' wrappers. Each loader runs a parameterized query on the connection from Glb_cnnServer, copies
' the reader's rows into its table, and on error closes the reader and shows the message. The
' accept handler validates the header in new or modify mode and packs it into a positional string
' array. It then inserts or modifies: an insert switches the form to modify mode, while a saved
' modify also writes the detail and related CFDIs and returns the form to idle. Changing the
' customer is refused while any detail line carries a discount ticket.
Imports torreVio.Conexiones
Imports System.Data.SqlClient

Partial Public Class frmFacturacion
    Inherits Form


    ''' <summary>
    ''' Rebuilds dtDetallePedidoVta from the facturasdet rows of one movement and the current
    ''' company, binds it to GridArti and puts the row count in the title. The table is cleared
    ''' before reading, so repeated calls replace the lines rather than adding to them.
    ''' </summary>
    Sub RellenaGridDetalle(Movimiento As String)
        On Error GoTo Error_
        Dim consulta As String
        ' The left join keeps lines whose article is missing from alm.Articulos, giving blank
        ' division, depto and familia and inventariable 1. Disponible is branch stock minus PEDIDA
        ' on 'Captura' taller orders of type COTIZACION, ACOND or TALLER, minus CANTIDAD on
        ' 'CAPTURA' COTIZACION invoices, each 0 when absent. Example: existencia 10, taller 3,
        ' quotes 2 gives 5. A captured quote's own lines are part of that last sum.
        consulta = "    Select coalesce(fd.TicketDscto,'')as TicketDscto,fd.movimiento,fd.articulo,coalesce(a.division,' ')as division,coalesce(a.depto,' ')as depto," &
            " coalesce(a.familia,' ') as familia,  fd.concepto,coalesce(a.inventariable,1 ) as inventariable, " &
            " fd.unidadvta,fd.cantidad,fd.cantPendiente,fd.precioventa,coalesce(fd.precio,0) as precio,coalesce(fd.preciolista,0) as preciolista,fd.importe,fd.iva,fd.impuesto,fd.porcdscto,fd.descuento," &
            " fd.subtotal, coalesce(fd.Id_Precio,0) as Id_Precio, " &
            " fd.id_empleado_comision, " &
            " coalesce(fd.PedidoTaller,'') as PedidoTaller, " &
        " fd.sobrepedido, fd.porc_sobre_pedido," &
        " coalesce((Select existencia from existencias e inner join Gob_Rel_DirEmpSuc s" &
        " on e.id_empresa=s.id_empresa and e.tienda=s.clave " &
            " where e.id_empresa=fd.id_empresa and s.id_sucursal=fd.id_sucursal and e.articulo=fd.articulo),0)  " &
        " -(" &
        " coalesce((select  SUM(PEDIDA) from pedidosTallerdet d" &
        " inner join pedidosTaller p on d.pedido=p.pedido " &
        " where tipo in('COTIZACION','ACOND','TALLER') AND P.estatus ='Captura' and d.Articulo=fd.articulo" &
            " and p.id_empresa=fd.id_empresa and p.id_sucursal =fd.id_sucursal ),0) " &
        " +" &
        " Coalesce((select  SUM(D.CANTIDAD) from FacturasDet d" &
        " inner join Facturas F on F.movimiento=d.movimiento" &
            " where tipodocto ='COTIZACION'" &
        " AND F.estatus ='CAPTURA' AND d.Articulo=fd.articulo" &
            " and F.id_empresa=Fd.id_empresa and F.id_sucursal =fd.id_sucursal ),0)" &
        " ) as Disponible ," &
        " coalesce(fd.c_ClaveUnidad,'') as c_ClaveUnidad," &
        " coalesce(fd.c_ClaveProdServ,'') as c_ClaveProdServ," &
        " coalesce(fd.c_Impuesto,'') as c_Impuesto," &
        " coalesce(fd.c_TipoFactor,'') as c_TipoFactor," &
        " coalesce(fd.c_Tasa,0) as c_Tasa," &
        "coalesce(retencion,0)retencion,coalesce(impretencion,0.0)impretencion," &
        " coalesce(fd.c_ImpuestoR,'') as c_ImpuestoR," &
        " coalesce(fd.c_TipoFactorR,'') as c_TipoFactorR," &
        " coalesce(fd.c_TasaR,0) as c_TasaR,Coalesce(TicketDscto,'')TicketDscto, " &
        " iTienePromo, TipoPromo ,ClavePromo,OpcionPromo, Id_Promo" &
        " from facturasdet fd left join" &
        " alm.Articulos a on fd.articulo=a.articulo "
        consulta = consulta & " where fd.movimiento = @Movimiento"

        consulta = consulta & " and fd.id_empresa = @IdEmpresa"

        Dim cmd As New SqlCommand(consulta, Glb_cnnServer())
        ' A Nothing movement or company id is sent as an empty string.
        cmd.Parameters.AddWithValue("@Movimiento", If(Movimiento, ""))
        cmd.Parameters.AddWithValue("@IdEmpresa", If(Glb_Id_Empresa, ""))
        ' If the query fails here, dr is still Nothing when the handler runs, so only the cursor
        ' reset and the message happen.
        Dim dr As SqlDataReader = cmd.ExecuteReader
        Dim cI As Integer = 0

        ' The wait cursor is set only after the query has run, so it covers just the copy loop.
        Me.Cursor = Cursors.WaitCursor

        dtDetallePedidoVta.Rows.Clear()
        If dr.HasRows Then
            While dr.Read()         'Recorrera todos los datos de la tabla temporal
                RowTemDetalle = dtDetallePedidoVta.NewRow()
                RowTemDetalle("TicketDscto") = Trim(dr("TicketDscto"))
                RowTemDetalle("movimiento") = Trim(dr("movimiento"))
                RowTemDetalle("Division") = dr("Division").ToString.Trim
                RowTemDetalle("Depto") = dr("Depto").ToString.Trim
                RowTemDetalle("Familia") = dr("Familia").ToString.Trim
                RowTemDetalle("Inventariable") = dr("Inventariable")
                RowTemDetalle("SobrePedido") = dr("SobrePedido")
                RowTemDetalle("Porc_Sobre_Pedido") = dr("porc_sobre_pedido")
                RowTemDetalle("CodigoArticulo") = Trim(dr("articulo"))
                RowTemDetalle("Descripcion") = dr("concepto").ToString.Trim
                RowTemDetalle("unidadvta") = Trim(dr("unidadvta"))
                RowTemDetalle("cantidad") = dr("cantidad")
                RowTemDetalle("CantPendiente") = dr("CantPendiente")
                ' Lines whose article is not inventoried (inventariable 0) get Disponible equal to
                ' their own cantidad, so their availability always matches what was ordered.
                ' Example: a service line with cantidad 4 shows Disponible 4. Inventoried lines
                ' use the computed stock figure.
                If dr("Inventariable") = 0 Then
                    RowTemDetalle("Disponible") = dr("cantidad")
                Else
                    RowTemDetalle("Disponible") = dr("Disponible")
                End If

                RowTemDetalle("preciovta") = Trim(dr("precioventa"))
                RowTemDetalle("precio") = Trim(dr("precio"))
                RowTemDetalle("iva") = dr("iva")
                RowTemDetalle("impiva") = dr("impuesto")
                RowTemDetalle("importe") = dr("importe")
                RowTemDetalle("porcdscto") = dr("porcdscto")
                RowTemDetalle("dscto") = dr("descuento")
                RowTemDetalle("ret") = dr("retencion")
                RowTemDetalle("impret") = dr("impretencion")
                RowTemDetalle("subtotal") = dr("subtotal")
                RowTemDetalle("preciolista") = dr("preciolista")
                RowTemDetalle("id_precio") = dr("Id_Precio")
                RowTemDetalle("id_empleado") = dr("id_empleado_comision")
                RowTemDetalle("PedidoTaller") = dr("PedidoTaller")
                RowTemDetalle("c_ClaveUnidad") = dr("c_ClaveUnidad")
                RowTemDetalle("c_ClaveProdServ") = dr("c_ClaveProdServ")
                RowTemDetalle("c_Impuesto") = dr("c_Impuesto")
                RowTemDetalle("c_TipoFactor") = dr("c_TipoFactor")
                RowTemDetalle("c_Tasa") = dr("c_Tasa")
                RowTemDetalle("c_ImpuestoR") = dr("c_ImpuestoR")
                RowTemDetalle("c_TipoFactorR") = dr("c_TipoFactorR")
                RowTemDetalle("c_TasaR") = dr("c_TasaR")
                ' This second assignment overwrites the trimmed TicketDscto set at the start of
                ' the row with the raw column value.
                RowTemDetalle("TicketDscto") = dr("TicketDscto")
                RowTemDetalle("iTienePromo") = dr("iTienePromo")
                RowTemDetalle("TipoPromo") = dr("TipoPromo")
                RowTemDetalle("ClavePromo") = dr("ClavePromo")
                RowTemDetalle("OpcionPromo") = dr("OpcionPromo")
                RowTemDetalle("Id_Promo") = dr("Id_Promo")


                dtDetallePedidoVta.Rows.Add(RowTemDetalle)

            End While
        End If

        Me.Cursor = Cursors.Default

        ' Binding happens after the loop, so the grid sees the complete table in one step.
        GridArti.DataSource = dtDetallePedidoVta

        cI = dtDetallePedidoVta.Rows.Count

        ' The progress bar is pushed to its maximum as the end-of-load signal, whatever the row
        ' count.
        Barra.Value = Barra.Maximum

        ' Example: three loaded lines give a title ending in "(3) Renglones ".
        Me.Text = My.Application.Info.ProductName & " (" & cI & ") Renglones "

        dr.Close()
        dr = Nothing
        Exit Sub
' On any failure the cursor is restored and the reader closed. Rows added before the error stay in
' the table, because it was already cleared and is filled one row at a time.
Error_:
        Me.Cursor = Cursors.Default
        If dr IsNot Nothing Then dr.Close()
        dr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGridDetalle )")
    End Sub
    ''' <summary>
    ''' Fills dtRelCfdi with the Cli_CFDI_Relacionados rows whose Cve_Documento is this movement.
    ''' Columns are set by position, so the table's first three columns must be document, related
    ''' document and UUID. The list then shows the related document key and carries the UUID as its
    ''' value.
    ''' </summary>
    Public Sub TraerListCFDIRelacionados(Movimiento As String)
        On Error GoTo Error_

        Dim tipoRelCDFI As String
        Dim consulta As String
        consulta = "  Select Cve_Documento,Cve_Documento_Rel,UUID_Rel,c_TipoRelacion "
        consulta = consulta & " FROM Cli_CFDI_Relacionados   "
        consulta = consulta & " where Cve_Documento = @Movimiento"

        Dim cmd As New SqlCommand(consulta, Glb_cnnServer())
        cmd.Parameters.AddWithValue("@Movimiento", If(Movimiento, ""))
        Dim dr As SqlDataReader = cmd.ExecuteReader
        Dim row As DataRow

        dtRelCfdi.Rows.Clear()
        If dr.HasRows Then
            While dr.Read()
                row = dtRelCfdi.NewRow()
                row(0) = dr("Cve_Documento")
                row(1) = dr("Cve_Documento_Rel")
                row(2) = dr("UUID_Rel")

                dtRelCfdi.Rows.Add(row)


                ' Only the last row's relation type survives the loop, so with several related
                ' CFDIs the combo gets the type of whichever row was read last.
                tipoRelCDFI = dr("c_TipoRelacion")


            End While

            listCfdiRelacionados.DataSource = dtRelCfdi
            listCfdiRelacionados.DisplayMember = "Cve_Documento_Rel"
            listCfdiRelacionados.ValueMember = "UUID_Rel"
        Else
            ' With no rows the list is unbound and tipoRelCDFI stays Nothing. Trim turns Nothing
            ' into an empty string, so the length test below is 0 and the combo is left unchanged.
            listCfdiRelacionados.DataSource = Nothing

        End If
        ' The combo is set only when a type was read and it already has items to match against.
        If Len(Trim(tipoRelCDFI)) > 0 AndAlso cboTipoRelacionCFDI.Items.Count > 0 Then
            cboTipoRelacionCFDI.SelectedValue = tipoRelCDFI
        End If


        dr.Close()
        dr = Nothing
        Exit Sub
Error_:
        Me.Cursor = Cursors.Default
        If dr IsNot Nothing Then dr.Close()
        dr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerListCFDIRelacionados )")
    End Sub
    ''' <summary>
    ''' Loads the cliaplicacion rows in which this movement is the applying document into
    ''' dtAplicaciones. Each row holds the applied document, its CLI_EdoCta balance made positive,
    ''' and the abono. Example: saldodocto -150.5 is shown as "150.50".
    ''' </summary>
    Public Sub TraerAnticipos(Movimiento As String)
        On Error GoTo Err_BuscaAAct

        Dim consulta As String
        consulta = "  select cve_aplico,abono,(select case when saldodocto<0 then saldodocto*-1 else  saldodocto end  " &
            " from CLI_EdoCta d where d.id_empresa=a.id_empresa and d.cve_documento= a.cve_aplico) saldodocto " &
            " from cliaplicacion a "

        consulta = consulta & " Where a.id_empresa=@IdEmpresa"
        consulta = consulta & " and a.cve_documento=@Movimiento"

        ' The same company and movement parameters as the detail load, with Nothing sent as an
        ' empty string.
        Dim cmd As New SqlCommand(consulta, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@IdEmpresa", If(Glb_Id_Empresa, ""))
        cmd.Parameters.AddWithValue("@Movimiento", If(Movimiento, ""))
        Dim dr As SqlDataReader = cmd.ExecuteReader
        Dim row As DataRow


        dtAplicaciones.Rows.Clear()
        row = dtAplicaciones.NewRow()

        If dr.HasRows Then
            While dr.Read()         'Recorrera todos los datos de la tabla temporal
                row = dtAplicaciones.NewRow()
                row(0) = dr("cve_aplico")
                ' When no CLI_EdoCta row matches, saldodocto is NULL and CDec raises. Control then
                ' jumps to the handler, and the rows added so far stay in the table.
                row(1) = Format(CDec(dr("saldodocto")), "N2")
                ' "N2" text follows the current culture, so 1234.5 shows as "1,234.50" where comma
                ' grouping is used. The table therefore stores display strings, not numbers.
                row(2) = Format(CDec(dr("abono")), "N2")

                dtAplicaciones.Rows.Add(row)
            End While

        End If

        ' The list's click handler is called directly once dtAplicaciones is filled, so it runs
        ' against the freshly loaded applications.
        listCfdiRelacionados_Click(Me, EventArgs.Empty)

        dr.Close()
        dr = Nothing
        Exit Sub
Err_BuscaAAct:
        Me.Cursor = Cursors.Default
        If dr IsNot Nothing Then dr.Close()
        dr = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerTraerAnticipos )")
    End Sub

    ''' <summary>
    ''' Validation runs only in NuevaVenta or ModificaVenta mode. Each check shows its message,
    ''' focuses the control and exits, so the first missing field stops the save. In any other mode
    ''' the handler goes straight to the final reset.
    ''' </summary>
    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click

        If AccionPedidoVenta = eTipoAccionVta.NuevaVenta Or AccionPedidoVenta = eTipoAccionVta.ModificaVenta Then
            If cboTipoDocumento.Text.Trim.Length <= 0 Then
                MsgBox("Debes especificar el tipo de documento Para Continuar", MsgBoxStyle.Critical, "Tipo de Documento no valido")
                cboTipoDocumento.Focus()
                Exit Sub
            End If

            If TxtCliente.Text.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una cotizacion sin haber especificado el cliente, Verifica Codigo de Cliente Para Continuar", MsgBoxStyle.Critical, "Cliente Incorrecto para Cotizacion")
                TxtCliente.Focus()
                Exit Sub
            End If

            If Glb_Id_Empresa.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una cotizacion sin haber especificado la Empresa, Favor de Verificar", MsgBoxStyle.Critical, "Empresa Incorrecta")
                Exit Sub
            End If

            If cboSucursal.Text.Trim.Length <= 0 Then
                MsgBox("No es posible registrar una cotizacion sin haber especificado la sucursal, Favor de Verificar", MsgBoxStyle.Critical, "Sucursal Incorrecta")
                cboSucursal.Focus()
                Exit Sub
            End If

            If TxtConcepto.Text.Trim.Length <= 0 Then
                MsgBox("El Campo Concepto es obligatorio", MsgBoxStyle.Critical, "Concepto Incorrecto")
                TxtConcepto.Focus()
                Exit Sub
            End If

            ' Both the visible text and a non-blank SelectedValue are required, so typed text that
            ' matches no list item is rejected.
            If CboVendedor.Text.Trim.Length <= 0 Or Len(RTrim(CboVendedor.SelectedValue)) <= 0 Then
                MsgBox("Debes especificar un Agente de Ventas", MsgBoxStyle.Critical, "Agente de Ventas Incorrecto")
                CboVendedor.Focus()
                Exit Sub
            End If

            ' The IsDate check is what allows CDate on txtFechaVence further down to run without
            ' raising.
            If txtFechaVence.Text.Trim.Length <= 0 OrElse Not IsDate(txtFechaVence.Text) Then
                MsgBox("La Fecha de vencimiento no es valida", MsgBoxStyle.Critical, "Fecha de Vencimiento Incorrecta")
                DpFecha.Focus()
                Exit Sub
            End If

            If txtPlazo.Text.Trim.Length <= 0 Then
                MsgBox("El Plazo no ha sido especificado", MsgBoxStyle.Critical, "Plazo de Credito Incorrecto")
                DpFecha.Focus()
                Exit Sub
            End If

            If cboUsoCfdi.Text.Trim.Length <= 0 Or Len(RTrim(cboUsoCfdi.SelectedValue)) <= 0 Then
                MsgBox("El Uso de CFDI no ha sido especificado", MsgBoxStyle.Critical, "Uso de CFDI Incorrecto")
                cboUsoCfdi.Focus()
                Exit Sub
            End If

            If CboMetodoPago.Text.Trim.Length <= 0 Or Len(RTrim(CboMetodoPago.SelectedValue)) <= 0 Then
                MsgBox("El Metodo de Pago no ha sido especificado", MsgBoxStyle.Critical, "Metodo de Pago Incorrecto")
                CboMetodoPago.Focus()
                Exit Sub
            End If

            ' A missing payment form shows no message: the first item is selected and the handler
            ' exits, so the user must press accept again.
            If CboFormaPago.Text.Trim.Length <= 0 Or Len(RTrim(CboFormaPago.SelectedValue)) <= 0 Then
                CboFormaPago.SelectedIndex = 0
                Exit Sub
            End If

            ' These three address checks make gBoxDomicilio visible before focusing, so the field
            ' can be reached even when the address group is hidden.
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
        End If

        ' As used below, respuesta(0) is the movement, respuesta(1) the folio, and respuesta(2) a
        ' status where Val 0 means success. The trailing comments name the stored-procedure
        ' parameter each arrayParam slot is meant for.
        Dim respuesta As String() = {"", "", "", "", ""}
        Dim doctosRel(2) As String
        Dim arrayParam(28) As String
        arrayParam(0) = Glb_Id_Empresa.Trim        '@id_empresa VARCHAR(10), 
        arrayParam(1) = cboSucursal.Text.Trim          '@id_sucursal VARCHAR(10),
        arrayParam(2) = Trim(cboTipoDocumento.Text)               '@tipodocto VARCHAR(12),
        arrayParam(3) = TxtCliente.Text.Trim           '@cliente VARCHAR(10),  
        arrayParam(4) = TxtConcepto.Text.Trim.ToUpper            '@concepto VARCHAR(100),
        arrayParam(5) = CboVendedor.SelectedValue       '@id_vendedor INT,
        ' The '/' in a .NET custom format is the current culture's date separator, so this text
        ' depends on regional settings.
        arrayParam(6) = DpFecha.Value.ToString("yyyy/MM/dd")    '@fecha VARCHAR(10),
        arrayParam(7) = CDate(txtFechaVence.Text).ToString("yyyy/MM/dd")   '@FechaVencimiento VARCHAR(10)=NULL,
        arrayParam(8) = txtPlazo.Text        '@PlazoCredito INT=NULL
        arrayParam(9) = CmbTipoVenta.Text      '@TipoVenta VARCHAR(20)='CREDITO',
        arrayParam(10) = CboMoneda.SelectedValue                                 '@Moneda VARCHAR(20)='MXN',
        arrayParam(11) = txtTipoCambio.Text       '@TipoCambio DECIMAL(18,4)=1.00, 
        arrayParam(12) = cboUsoCfdi.SelectedValue        ' @c_UsoCFDI VARCHAR(4)='',                              
        arrayParam(13) = CboMetodoPago.SelectedValue        ' @c_MetPago VARCHAR(3)='', 
        arrayParam(14) = CboFormaPago.SelectedValue             '@c_FormaPago VARCHAR(3)='',
        arrayParam(15) = txtCtaBancaria.Text      '@CtaBancaria VARCHAR(20)='',
        arrayParam(16) = txtDirCli.Text        '@dirDireccion VARCHAR(800)='',
        arrayParam(17) = txtEntreCallesCli.Text        '@dirEntreCalles VARCHAR(800)='',
        arrayParam(18) = txtColoniaCli.Text        '@dirColonia VARCHAR(800)='',
        arrayParam(19) = txtCiudadCli.Text        '@dirCiudad VARCHAR(800)='',
        arrayParam(20) = txtEdoCli.Text        '@dirEstado VARCHAR(800)='',
        arrayParam(21) = txtcPaisCli.Text        '@dirc_Pais VARCHAR(3)='',
        arrayParam(22) = txtCPCli.Text        '@dirc_CodigoPostal VARCHAR(5)='',
        arrayParam(23) = txtOC.Text.Trim

        arrayParam(24) = txtObservaciones.Text.Trim
        arrayParam(25) = txtMovimiento.Text            'Movimiento a Actualizar
        'SO = 1  LP = 2
        arrayParam(26) = IIf(rbCliente.Checked, 1, 2)
        arrayParam(27) = 0
        Select Case AccionPedidoVenta
            Case eTipoAccionVta.NuevaVenta   'NUEVO
                ' After a successful insert the new movement and folio go into the form and
                ' related CFDIs are saved. A failure there only shows a message; the header stays
                ' saved. The detail tabs are enabled and the mode becomes ModificaVenta. The
                ' handler exits without a reset so lines can be added next.
                respuesta = CLI_SP_InsertaDoctoVta(arrayParam)

                If Val(respuesta(2)) = 0 Then
                    Me.txtMovimiento.Text = respuesta(0)
                    Me.txtFolio.Text = respuesta(1)
                    MsgBox(Trim(cboTipoDocumento.Text) & " - " & Trim(txtMovimiento.Text) & "    Dado De Alta Correctamente", MsgBoxStyle.Information, "Registro de Documento")
                    'Enviar a guardar los CFDI Relacionados
                    doctosRel = CLI_SP_ActualizaCFDI_Relacionados(dtRelCfdi, txtMovimiento.Text, cboTipoRelacionCFDI.SelectedValue, dtAplicaciones)
                    If Val(doctosRel(0)) <> 0 Then
                        MsgBox("Error al intentar Relacionar los CFDI de la lista " & Trim(doctosRel(1)), MsgBoxStyle.Information, "Error CFDI Relacionados")
                    End If

                    Me.Cursor = Cursors.Default
                    'Activa los tabs de detalle
                    tabDetalle.Enabled = True
                    tabRefacciones.Enabled = True
                    AccionPedidoVenta = eTipoAccionVta.ModificaVenta
                    Exit Sub
                Else
                    MsgBox("El Documento no pudo registrarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "Registro de Documento")
                    Exit Sub
                End If

            Case eTipoAccionVta.ModificaVenta      'MODIFICAR

                '''''''''''''''''''''''BUSCA ARTICULOS DE SOBREPEDIDO EN DETALLE PARA HACER UPDATE
                Dim iSobrePedido As Integer = 0
                Dim filas() As DataRow
                ' Lines with code '---' or a positive SobrePedido are picked and their SobrePedido
                ' values summed. Example: lines with 2 and 3 give 5, and a '---' line with 0 adds
                ' nothing.
                filas = dtDetallePedidoVta.Select("CodigoArticulo='---' or SobrePedido>0", "")

                For Each fila In filas
                    iSobrePedido += fila("SobrePedido")
                Next

                ' Answering No leaves the form and its data untouched.
                If MsgBox("Deseas Modificar el Documento : " & Trim(cboTipoDocumento.Text) & " " & Trim(txtMovimiento.Text) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then
                    Exit Sub
                Else
                    If iSobrePedido > 0 Then
                        arrayParam(27) = 0
                    End If

                    ' The header is updated before the detail. If the detail update then fails,
                    ' the header change has already been sent and the handler exits without
                    ' resetting the form.
                    respuesta = CLI_SP_ModificaDoctoVta(arrayParam)
                    If Val(respuesta(2)) = 0 Then
                        ' The current and the temporary detail tables are passed together. The
                        ' related CFDIs are saved only when the detail update returns True; when it
                        ' returns False, a message is shown and the form keeps its data.
                        If CLI_SP_ModificaDetalleDoctoVta(dtDetallePedidoVta, dtDetallePedidoVtaTempo, txtMovimiento.Text.Trim) = True Then
                            MsgBox(Trim(cboTipoDocumento.Text) & " - " & Trim(txtMovimiento.Text) & "  modificado satisfactoriamente", MsgBoxStyle.Information, "Actualizacion del Documento")
                            'Enviar a guardar los CFDI Relacionados
                            doctosRel = CLI_SP_ActualizaCFDI_Relacionados(dtRelCfdi, txtMovimiento.Text, cboTipoRelacionCFDI.SelectedValue, dtAplicaciones)
                            If Val(doctosRel(0)) <> 0 Then
                                MsgBox("Error al intentar Relacionar los CFDI de la lista " & Trim(doctosRel(1)), MsgBoxStyle.Information, "Error CFDI Relacionados")
                            End If
                        Else
                            MsgBox("El detalle del documento no se actualizo verifique informacion  ", MsgBoxStyle.Information, "Error al Actualizar Documento")
                            Exit Sub
                        End If
                    Else
                        MsgBox("El documento no se actualizo verifique informacion  ", MsgBoxStyle.Information, "Error al Actualizar Documento")
                        Exit Sub
                    End If
                End If
        End Select

        ' Reached after a saved modify, or when the mode is neither 1 nor 2.
        ' The form goes back to its idle state.
        AccionPedidoVenta = eTipoAccionVta.Nada

        ' The form is cleared before the action, option, control and tab states are reapplied for
        ' idle mode.
        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        ResetTABS()

    End Sub
    ''' <summary>
    ''' Returns True, after warning the user, when any detail line has a non-empty TicketDscto. An
    ''' empty table returns False without running the filter. Rows where TicketDscto is NULL give a
    ''' NULL length and are not counted.
    ''' </summary>
    Function ValidaSiUsaTicket_Dscto() As Boolean
        Dim res = False
        If dtDetallePedidoVta.Rows.Count > 0 Then
            If dtDetallePedidoVta.Select("len(TicketDscto)>0").Count() > 0 Then
                MsgBox("El Documento  tiene relacionado un ticket de Descuento , no es posible cambiar el cliente", vbExclamation, "Atencion ")
                res = True
            End If
        End If
        Return res
    End Function
    ''' <summary>
    ''' A non-blank customer code reloads the customer's branch data, vendor list and details, but
    ''' only in NuevaVenta or ModificaVenta mode. If a discount ticket is present, the previous code
    ''' in Glb_IdCliente_Ant is put back instead, and the warning appears each time focus leaves. A
    ''' blank code clears the customer through resetCliente.
    ''' </summary>
    Private Sub txtCliente_LostFocus(sender As Object, e As EventArgs) Handles TxtCliente.LostFocus
        If TxtCliente.Text.Trim.Length > 0 Then
            If Not ValidaSiUsaTicket_Dscto() Then
                If AccionPedidoVenta = eTipoAccionVta.NuevaVenta Or AccionPedidoVenta = eTipoAccionVta.ModificaVenta Then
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
