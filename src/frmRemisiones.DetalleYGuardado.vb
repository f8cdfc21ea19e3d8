' Loads one stored sales document into the form and saves the form back through the `Conexiones`
' routines. `RellenaGridDetalle`, `TraerListCFDIRelacionados` and `TraerAnticipos` fill the
' form-level tables `dtDetallePedidoVta`, `dtRelCfdi` and `dtAplicaciones` from SQL Server and
' bind them to the grid and list controls. `CmdAceptar_Click` later passes those same tables to
' the save routines. `AccionPedidoVenta` chooses the path: 1 inserts a new header, 2 updates
' header, detail and CFDI relations, and any other value skips validation and saving but still
' resets the form. Changing the customer is refused while any detail line carries a discount
' ticket.
Imports System.Data.SqlClient
Partial Public Class frmRemisiones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the `facturasdet` lines of one movimiento for the current empresa. The left join to
    ''' `alm.Articulos` keeps lines whose articulo is missing from the catalog; those get blank
    ''' division, depto and familia, and inventariable defaults to 1. `Disponible` is computed in
    ''' SQL: stock of the sucursal's store, minus quantity pending in captured taller orders, minus
    ''' quantity in captured COTIZACION invoices. For example, existencia 10, taller 3 and
    ''' cotizaciones 2 gives 5.
    ''' </summary>
    Public Sub RellenaGridDetalle(Movimiento As String)
        ' Any runtime error jumps to L0, which restores the cursor, closes the reader and shows
        ' the message. Rows added before the failure stay in the table.
        On Error GoTo L0
        Dim Sel As String
        Dim cnn As SqlConnection
        ' `ExecuteReader` needs this connection already open; this method neither opens nor closes
        ' it.
        cnn = Conexiones.Glb_cnnServer()
        Sel = "    Select coalesce(fd.TicketDscto,'')as TicketDscto,fd.movimiento,fd.articulo,coalesce(a.division,' ')as division,coalesce(a.depto,' ')as depto,"
        Sel &= " coalesce(a.familia,' ') as familia,  fd.concepto,coalesce(a.inventariable,1 ) as inventariable, "
        Sel &= " fd.unidadvta,fd.cantidad,fd.cantPendiente,fd.precioventa,coalesce(fd.precio,0) as precio,coalesce(fd.preciolista,0) as preciolista,fd.importe,fd.iva,fd.impuesto,fd.porcdscto,fd.descuento,"
        Sel &= " fd.subtotal, coalesce(fd.Id_Precio,0) as Id_Precio, "
        Sel &= " fd.id_empleado_comision, "
        Sel &= " coalesce(fd.PedidoTaller,'') as PedidoTaller, "
        Sel &= " fd.sobrepedido, fd.porc_sobre_pedido,"
        ' `Gob_Rel_DirEmpSuc` translates the document's `id_sucursal` into the store key that
        ' `existencias.tienda` uses. A missing stock row counts as 0.
        Sel &= " coalesce((Select existencia from existencias e inner join Gob_Rel_DirEmpSuc s"
        Sel &= " on e.id_empresa=s.id_empresa and e.tienda=s.clave "
        Sel &= " where e.id_empresa=fd.id_empresa and s.id_sucursal=fd.id_sucursal and e.articulo=fd.articulo),0)  "
        Sel &= " -("
        ' Only pedidosTaller of type COTIZACION, ACOND or TALLER that are still in 'Captura'
        ' reduce availability.
        Sel &= " coalesce((select  SUM(PEDIDA) from pedidosTallerdet d"
        Sel &= " inner join pedidosTaller p on d.pedido=p.pedido "
        Sel &= " where tipo in('COTIZACION','ACOND','TALLER') AND P.estatus ='Captura' and d.Articulo=fd.articulo"
        Sel &= " and p.id_empresa=fd.id_empresa and p.id_sucursal =fd.id_sucursal ),0) "
        Sel &= " +"
        Sel &= " Coalesce((select  SUM(D.CANTIDAD) from FacturasDet d"
        Sel &= " inner join Facturas F on F.movimiento=d.movimiento"
        Sel &= " where tipodocto ='COTIZACION'"
        Sel &= " AND F.estatus ='CAPTURA' AND d.Articulo=fd.articulo"
        Sel &= " and F.id_empresa=Fd.id_empresa and F.id_sucursal =fd.id_sucursal ),0)"
        Sel &= " ) as Disponible ,"
        Sel &= " coalesce(fd.c_ClaveUnidad,'') as c_ClaveUnidad,"
        Sel &= " coalesce(fd.c_ClaveProdServ,'') as c_ClaveProdServ,"
        Sel &= " coalesce(fd.c_Impuesto,'') as c_Impuesto,"
        Sel &= " coalesce(fd.c_TipoFactor,'') as c_TipoFactor,"
        Sel &= " coalesce(fd.c_Tasa,0) as c_Tasa,"

        Sel &= "coalesce(retencion,0)retencion,coalesce(impretencion,0.0)impretencion,"
        Sel &= " coalesce(fd.c_ImpuestoR,'') as c_ImpuestoR,"
        Sel &= " coalesce(fd.c_TipoFactorR,'') as c_TipoFactorR,"
        Sel &= " coalesce(fd.c_TasaR,0) as c_TasaR,Coalesce(TicketDscto,'')TicketDscto, "
        ' These promotion columns are not coalesced, so they can carry DBNull into the row.
        Sel &= " iTienePromo, TipoPromo ,ClavePromo,OpcionPromo, Id_Promo"

        Sel &= " from facturasdet fd left join"
        Sel &= " alm.Articulos a on fd.articulo=a.articulo "

        Sel &= " where fd.movimiento = @Movimiento"
        Sel &= " and fd.id_empresa = @Id_Empresa"
        Dim sqlcmd As New SqlClient.SqlCommand(Sel, cnn)
        sqlcmd.Parameters.AddWithValue("@Movimiento", If(Movimiento, ""))
        ' `If(...,"")` replaces Nothing with an empty string, so the parameter is always supplied
        ' a value.
        sqlcmd.Parameters.AddWithValue("@Id_Empresa", If(Glb_Id_Empresa, ""))
        Dim RsDetalle As SqlDataReader = sqlcmd.ExecuteReader
        Dim Renglon As Integer = 0
        Me.Cursor = Cursors.WaitCursor
        ' Clearing first makes each call replace the grid contents instead of appending to them.
        dtDetallePedidoVta.Rows.Clear()
        If RsDetalle.HasRows Then
            Do While RsDetalle.Read
                ' `RowTemDetalle` is a form-level field that is reused for every line read.
                RowTemDetalle = dtDetallePedidoVta.NewRow
                RowTemDetalle("TicketDscto") = Trim(RsDetalle!TicketDscto)
                RowTemDetalle("movimiento") = Trim(RsDetalle!movimiento)
                RowTemDetalle("Division") = RsDetalle!Division.ToString.Trim
                RowTemDetalle("Depto") = RsDetalle!Depto.ToString.Trim
                RowTemDetalle("Familia") = RsDetalle!Familia.ToString.Trim
                RowTemDetalle("Inventariable") = RsDetalle!Inventariable
                RowTemDetalle("SobrePedido") = RsDetalle!SobrePedido
                RowTemDetalle("Porc_Sobre_Pedido") = RsDetalle!porc_sobre_pedido
                RowTemDetalle("CodigoArticulo") = Trim(RsDetalle!ARTICULO)
                RowTemDetalle("Descripcion") = RsDetalle!CONCEPTO.ToString.Trim
                RowTemDetalle("unidadvta") = Trim(RsDetalle!UNIDADVTA)
                RowTemDetalle("cantidad") = RsDetalle!cantidad
                RowTemDetalle("CantPendiente") = RsDetalle!CantPendiente
                ' Non-inventoried lines never limit on stock: their `Disponible` is the line's own
                ' quantity. A service line with cantidad 4 shows 4 whatever the SQL value is.
                If RsDetalle!Inventariable = 0 Then
                    RowTemDetalle("Disponible") = RsDetalle!cantidad
                Else
                    RowTemDetalle("Disponible") = RsDetalle!Disponible
                End If
                RowTemDetalle("preciovta") = Trim(RsDetalle!precioventa)
                RowTemDetalle("precio") = Trim(RsDetalle!precio)
                RowTemDetalle("iva") = RsDetalle!IVA
                RowTemDetalle("impiva") = RsDetalle!IMPUESTO
                RowTemDetalle("importe") = RsDetalle!importe
                RowTemDetalle("porcdscto") = RsDetalle!porcdscto
                RowTemDetalle("dscto") = RsDetalle!DESCUENTO
                RowTemDetalle("ret") = RsDetalle!retencion
                RowTemDetalle("impret") = RsDetalle!impretencion
                RowTemDetalle("subtotal") = RsDetalle!SUBTOTAL
                RowTemDetalle("preciolista") = RsDetalle!preciolista
                RowTemDetalle("id_precio") = RsDetalle!Id_Precio
                RowTemDetalle("id_empleado") = RsDetalle!Id_Empleado_Comision
                RowTemDetalle("PedidoTaller") = RsDetalle!PedidoTaller
                'CFDI 4.0
                RowTemDetalle("c_ClaveUnidad") = RsDetalle!c_ClaveUnidad
                RowTemDetalle("c_ClaveProdServ") = RsDetalle!c_ClaveProdServ
                RowTemDetalle("c_Impuesto") = RsDetalle!c_Impuesto
                RowTemDetalle("c_TipoFactor") = RsDetalle!c_TipoFactor
                RowTemDetalle("c_Tasa") = RsDetalle!c_Tasa
                RowTemDetalle("c_ImpuestoR") = RsDetalle!c_ImpuestoR
                RowTemDetalle("c_TipoFactorR") = RsDetalle!c_TipoFactorR
                RowTemDetalle("c_TasaR") = RsDetalle!c_TasaR

                ' This second, untrimmed assignment replaces the trimmed `TicketDscto` set at the
                ' top of the loop.
                RowTemDetalle("TicketDscto") = RsDetalle!TicketDscto
                RowTemDetalle("iTienePromo") = RsDetalle!iTienePromo
                RowTemDetalle("TipoPromo") = RsDetalle!TipoPromo
                RowTemDetalle("ClavePromo") = RsDetalle!ClavePromo
                RowTemDetalle("OpcionPromo") = RsDetalle!OpcionPromo
                RowTemDetalle("Id_Promo") = RsDetalle!Id_Promo
                dtDetallePedidoVta.Rows.Add(RowTemDetalle)

            Loop
        End If
        Me.Cursor = Cursors.Default
        ' The grid is bound after the loop, so it sees the finished table.
        GridArti.DataSource = dtDetallePedidoVta
        Renglon = dtDetallePedidoVta.Rows.Count
        Barra.Value = Barra.Maximum
        ' The title shows the row count; 7 lines gives "ProductName (7) Renglones".
        Me.Text = My.Application.Info.ProductName & " (" & Renglon & ") Renglones "
        ' Closing the reader frees the shared connection. Without MARS a SqlConnection allows only
        ' one open reader.
        RsDetalle.Close()
        RsDetalle = Nothing
        Exit Sub
L0:
        Me.Cursor = Cursors.Default
        If RsDetalle IsNot Nothing Then RsDetalle.Close()
        RsDetalle = Nothing
        MsgBox(Err.Description, , "Error ( RellenaGridDetalle )")
    End Sub
    ''' <summary>
    ''' Loads the CFDI related to one document key into the first three columns of `dtRelCfdi`. The
    ''' list then displays `Cve_Documento_Rel` and uses `UUID_Rel` as its value. The relation type
    ''' is then selected in `cboTipoRelacionCFDI`.
    ''' </summary>
    Public Sub TraerListCFDIRelacionados(Movimiento As String)
        On Error GoTo L0
        Dim Sel As String
        Dim cnn As SqlConnection
        cnn = Conexiones.Glb_cnnServer()
        Dim c_TipoRelacion As String
        Sel = "  Select Cve_Documento,Cve_Documento_Rel,UUID_Rel,c_TipoRelacion "
        Sel &= " FROM Cli_CFDI_Relacionados   "
        Sel &= " where Cve_Documento = @Movimiento"

        Dim sqlCmd As New SqlClient.SqlCommand(Sel, cnn)
        sqlCmd.Parameters.AddWithValue("@Movimiento", If(Movimiento, ""))
        Dim RsCFDI As SqlDataReader = sqlCmd.ExecuteReader

        dtRelCfdi.Rows.Clear()
        If RsCFDI.HasRows Then
            Do While RsCFDI.Read

                Dim Row As DataRow = dtRelCfdi.NewRow
                Row(0) = RsCFDI!Cve_Documento
                Row(1) = RsCFDI!Cve_Documento_Rel
                Row(2) = RsCFDI!UUID_Rel
                dtRelCfdi.Rows.Add(Row)
                ' The variable is overwritten on every row, so the last row read wins: rows with
                ' '01' then '04' select '04'.
                c_TipoRelacion = RsCFDI!c_TipoRelacion
            Loop
            listCfdiRelacionados.DataSource = dtRelCfdi
            listCfdiRelacionados.DisplayMember = "Cve_Documento_Rel"
            listCfdiRelacionados.ValueMember = "UUID_Rel"
        Else
            ' With no rows the list is unbound and `c_TipoRelacion` stays Nothing. `Trim(Nothing)`
            ' gives "", so the combo selection is left unchanged.
            listCfdiRelacionados.DataSource = Nothing
        End If
        If Len(Trim(c_TipoRelacion)) > 0 Then
            ' `SelectedValue` is set only once the combo already has items loaded.
            If cboTipoRelacionCFDI.Items.Count > 0 Then
                cboTipoRelacionCFDI.SelectedValue = c_TipoRelacion
            End If

        End If
        RsCFDI.Close()
        RsCFDI = Nothing
        Exit Sub
L0:
        Me.Cursor = Cursors.Default
        If RsCFDI IsNot Nothing Then RsCFDI.Close()
        RsCFDI = Nothing
        MsgBox(Err.Description, , "Error ( TraerListCFDIRelacionados )")
    End Sub
    ''' <summary>
    ''' Reads the applications (`cliaplicacion`) made by this document. For each applied document,
    ''' `saldodocto` comes from `CLI_EdoCta` as an absolute value: a saldo of -150.5 becomes 150.5.
    ''' The amounts are stored as "N2" text, so 1234.5 becomes "1,234.50" under a culture that uses
    ''' comma grouping.
    ''' </summary>
    Public Sub TraerAnticipos(Movimiento As String)
        On Error GoTo L0
        Dim Sel As String
        Dim cnn As SqlConnection
        cnn = Conexiones.Glb_cnnServer()
        Sel = "  select cve_aplico,abono,(select case when saldodocto<0 then saldodocto*-1 else  saldodocto end  "
        Sel &= " from CLI_EdoCta d where d.id_empresa=a.id_empresa and d.cve_documento= a.cve_aplico) saldodocto "
        Sel &= " from cliaplicacion a "
        Sel &= " Where a.id_empresa = @Id_Empresa"
        Sel &= " and a.cve_documento = @Movimiento"
        Dim sqlcmd As New SqlClient.SqlCommand(Sel, cnn)
        sqlcmd.Parameters.AddWithValue("@Id_Empresa", If(Glb_Id_Empresa, ""))
        sqlcmd.Parameters.AddWithValue("@Movimiento", If(Movimiento, ""))
        Dim RsAPlicaciones As SqlDataReader = sqlcmd.ExecuteReader
        dtAplicaciones.Rows.Clear()

        ' This row is replaced inside the loop before use and is never added to the table.
        Dim RowAplicaciones As DataRow = dtAplicaciones.NewRow
        If RsAPlicaciones.HasRows Then
            Do While RsAPlicaciones.Read
                RowAplicaciones = dtAplicaciones.NewRow
                RowAplicaciones(0) = RsAPlicaciones!cve_aplico
                ' If no `CLI_EdoCta` row matches, the subquery yields NULL. `CDec` then raises an
                ' error and control goes to L0.
                RowAplicaciones(1) = Format(CDec(RsAPlicaciones!saldodocto), "N2")
                RowAplicaciones(2) = Format(CDec(RsAPlicaciones!abono), "N2")
                dtAplicaciones.Rows.Add(RowAplicaciones)
            Loop
        End If
        ' The list's click handler is run directly after the table is refilled, even when no rows
        ' were read.
        listCfdiRelacionados_Click(Me, System.EventArgs.Empty)
        RsAPlicaciones.Close()
        RsAPlicaciones = Nothing
        Exit Sub
L0:
        Me.Cursor = Cursors.Default
        If RsAPlicaciones IsNot Nothing Then RsAPlicaciones.Close()
        RsAPlicaciones = Nothing
        MsgBox(Err.Description, , "Error ( TraerTraerAnticipos )")
    End Sub
    ''' <summary>
    ''' In modes 1 and 2, required fields are checked in a fixed order. The first failure shows a
    ''' message, focuses the control and stops. The form values are then packed by position into
    ''' `Datos` for the `Conexiones` insert or modify call. After a successful insert the form stays
    ''' open in mode 2; after a successful modify it is reset.
    ''' </summary>
    Private Sub CmdAceptar_Click(sender As Object, e As System.EventArgs) Handles CmdAceptar.Click
        Dim Respuesta(4) As String
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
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
            ' `Or` evaluates both sides. `Len(RTrim(Nothing))` is 0, so a combo with text but no
            ' `SelectedValue` also fails.
            If CboVendedor.Text.Trim.Length <= 0 Or Len(RTrim(CboVendedor.SelectedValue)) <= 0 Then
                MsgBox("Debes especificar un Agente de Ventas", MsgBoxStyle.Critical, "Agente de Ventas Incorrecto")
                CboVendedor.Focus()
                Exit Sub
            End If
            If txtFechaVence.Text.Trim.Length <= 0 Then
                MsgBox("La Fecha de vencimiento no es valida", MsgBoxStyle.Critical, "Fecha de Vencimiento Incorrecta")
                DpFecha.Focus()
                Exit Sub
            End If
            If txtPlazo.Text.Trim.Length <= 0 Then
                MsgBox("El Plazo no ha sido especificado", MsgBoxStyle.Critical, "Plazo de Credito Incorrecto")
                ' A missing plazo also returns focus to `DpFecha`, not to `txtPlazo`.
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
            If CboFormaPago.Text.Trim.Length <= 0 Or Len(RTrim(CboFormaPago.SelectedValue)) <= 0 Then
                ' No message is shown here: the first payment form is selected and the user must
                ' press Aceptar again.
                CboFormaPago.SelectedIndex = 0
                Exit Sub
            End If
            If Len(RTrim(txtCPCli.Text)) <= 0 Then
                MsgBox("El Codigo Postal es Obligatorio", MsgBoxStyle.Critical, "Codigo Postal Incorrecto")
                ' The address group is made visible so the hidden field can be corrected.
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
        ' The slot positions are the contract with the `Conexiones` calls that receive this array;
        ' index 28 is never filled.
        Dim Datos(28) As String
        Datos(0) = Glb_Id_Empresa.Trim
        Datos(1) = cboSucursal.Text.Trim
        Datos(2) = Trim(cboTipoDocumento.Text)
        Datos(3) = TxtCliente.Text.Trim
        Datos(4) = TxtConcepto.Text.Trim.ToUpper
        Datos(5) = CboVendedor.SelectedValue
        ' In a custom format "/" is the culture's date separator, so the text is only "yyyy/MM/dd"
        ' on cultures using "/".
        Datos(6) = DpFecha.Value.ToString("yyyy/MM/dd")
        ' `CDate` parses the due date with the current culture, and this method has no error
        ' handler around it.
        Datos(7) = CDate(txtFechaVence.Text).ToString("yyyy/MM/dd")
        Datos(8) = txtPlazo.Text
        Datos(9) = CmbTipoVenta.Text
        Datos(10) = CboMoneda.SelectedValue
        Datos(11) = txtTipoCambio.Text
        Datos(12) = cboUsoCfdi.SelectedValue
        Datos(13) = CboMetodoPago.SelectedValue
        Datos(14) = CboFormaPago.SelectedValue
        Datos(15) = txtCtaBancaria.Text
        Datos(16) = txtDirCli.Text
        Datos(17) = txtEntreCallesCli.Text
        Datos(18) = txtColoniaCli.Text
        Datos(19) = txtCiudadCli.Text
        Datos(20) = txtEdoCli.Text
        Datos(21) = txtcPaisCli.Text
        Datos(22) = txtCPCli.Text
        Datos(23) = txtOC.Text.Trim
        Datos(24) = txtObservaciones.Text.Trim
        Datos(25) = txtMovimiento.Text
        ' Stores "1" when `rbCliente` is checked, otherwise "2".
        Datos(26) = IIf(rbCliente.Checked = True, 1, 2)
        Datos(27) = 0 'Renglon

        Dim DatosCfdi(2) As String
        Select Case AccionPedidoVenta
            Case 1  'Agregar
                Respuesta = Conexiones.CLI_SP_InsertaDoctoVta(Datos)
                ' A `Val(Respuesta(2))` of 0 is success; `Respuesta(0)` holds the new movimiento
                ' and `Respuesta(1)` the folio.
                If Val(Respuesta(2)) = 0 Then
                    txtMovimiento.Text = Respuesta(0)
                    txtFolio.Text = Respuesta(1)
                    MsgBox(Trim(cboTipoDocumento.Text) + " - " + Trim(txtMovimiento.Text) + "    Dado De Alta Correctamente", MsgBoxStyle.Information, "Registro de Documento")
                    'Ligar Relacion de CFDI
                    DatosCfdi = Conexiones.CLI_SP_ActualizaCFDI_Relacionados(dtRelCfdi, txtMovimiento.Text, cboTipoRelacionCFDI.SelectedValue, dtAplicaciones)
                    If Val(DatosCfdi(0)) <> 0 Then
                        MsgBox("Error al intentar Relacionar los CFDI de la lista " + Trim(DatosCfdi(1)), MsgBoxStyle.Information, "Error CFDI Relacionados")
                    End If
                    Me.Cursor = Cursors.Default
                    tabDetalle.Enabled = True
                    tabRefacciones.Enabled = True
                    ' Switching to mode 2 and enabling the tabs lets detail lines be captured
                    ' next. The `Exit Sub` skips the reset, so the new document stays on screen.
                    AccionPedidoVenta = 2 'Se actualiza el estatus de Agregado a Modificar
                    Exit Sub
                Else
                    MsgBox("El Documento no pudo registrarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "Registro de Documento")
                    Exit Sub
                End If

            Case 2  'Modificar
                Dim TotSobrPedido As Integer = 0
                ' Sums `SobrePedido` over lines coded '---' or with `SobrePedido` > 0; for
                ' example, lines with 2 and 3 give 5.
                Dim RowsPedidos As DataRow() = dtDetallePedidoVta.Select("CodigoArticulo='---' or SobrePedido>0", "")
                For Each Row As DataRow In RowsPedidos
                    TotSobrPedido = TotSobrPedido + Row("SobrePedido")
                Next
                ' Nothing is written until the user confirms.
                If MsgBox("Deseas Modificar el Documento : " + Trim(cboTipoDocumento.Text) + " " + Trim(txtMovimiento.Text) + " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then
                    Exit Sub
                End If
                If TotSobrPedido > 0 Then
                    Datos(27) = 0
                End If
                Respuesta = Conexiones.CLI_SP_ModificaDoctoVta(Datos)
                If (Val(Respuesta(2)) = 0) Then
                    ' Detail lines are saved only after the header update succeeds, and related
                    ' CFDI are relinked only when the detail save returns True. When it returns
                    ' False, a message is shown and the form keeps its data without resetting.
                    If Conexiones.CLI_SP_ModificaDetalleDoctoVta(dtDetallePedidoVta, dtDetallePedidoVtaTempo, txtMovimiento.Text.Trim) Then
                        MsgBox(Trim(cboTipoDocumento.Text) + " - " + Trim(txtMovimiento.Text) + "  modificado satisfactoriamente", MsgBoxStyle.Information, "Actualizacion del Documento")
                        'Ligar Relacion de CFDI
                        DatosCfdi = Conexiones.CLI_SP_ActualizaCFDI_Relacionados(dtRelCfdi, txtMovimiento.Text, cboTipoRelacionCFDI.SelectedValue, dtAplicaciones)
                        If Val(DatosCfdi(0)) <> 0 Then
                            MsgBox("Error al intentar Relacionar los CFDI de la lista " + Trim(DatosCfdi(1)), MsgBoxStyle.Information, "Error CFDI Relacionados")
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
        ' Reached after a successful modify, or directly when the mode was neither 1 nor 2. The
        ' form returns to mode 0 and is cleared.
        AccionPedidoVenta = 0
        Reset()
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()
        ResetTABS()
    End Sub
    ''' <summary>
    ''' Returns True, after warning the user, when any detail line has a non-empty `TicketDscto`.
    ''' `len()` here is the DataTable expression function. An empty table returns False without a
    ''' message.
    ''' </summary>
    Public Function ValidaSiUsaTicket_Dscto() As Boolean
        Dim iRes As Boolean = False
        If dtDetallePedidoVta.Rows.Count > 0 Then
            Dim RowsBuscaTicket_Dscto As DataRow() = dtDetallePedidoVta.Select("len(TicketDscto)>0")
            If RowsBuscaTicket_Dscto.Count > 0 Then
                MsgBox("El Documento  tiene relacionado un ticket de Descuento , no es posible cambiar el cliente", MsgBoxStyle.Exclamation, "Atencion ")
                iRes = True
            End If
        End If
        Return iRes
    End Function
    ''' <summary>
    ''' On leaving the customer box: an empty code clears the customer data. If a discount ticket is
    ''' present, the previous customer code is restored. Otherwise, in modes 1 and 2, the customer
    ''' data and that customer's vendedores for the sucursal are reloaded. This happens every time
    ''' focus leaves, even if the code did not change.
    ''' </summary>
    Private Sub txtCliente_LostFocus(sender As Object, e As System.EventArgs) Handles TxtCliente.LostFocus
        If TxtCliente.Text.Trim.Length <= 0 Then
            Call resetCliente()
            Exit Sub
        End If
        If Not ValidaSiUsaTicket_Dscto() Then

            If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
                Conexiones.CLI_SP_TraerDatosxClientexSucursal(Trim(cboSucursal.Text), Trim(TxtCliente.Text))
                Call Conexiones.pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(cboSucursal.Text))
                CargaDatosCliente()
            End If
        Else
            ' `Glb_IdCliente_Ant` supplies the customer that was in place before the edit.
            TxtCliente.Text = Glb_IdCliente_Ant
        End If
    End Sub

End Class
