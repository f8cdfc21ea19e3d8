' Captures the article lines of a sales quote or order on the form. The credit term sets the sale
' type, payment method and due date. Articles go into dtDetallePedidoVta after duplicate, price
' and stock checks, and one freight row is rebuilt from the over-order lines. A price below list
' is held until VtasAutorizaPrecios shows it approved. RevizasihayAutorizacion fills
' sEstatusAutorizacion and iTienePrecioAutorizado before TxtPrecio_LostFocus reads them, and both
' database methods share Conexiones.Glb_cnnServer, so each closes its reader.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Math
Partial Public Class frmSGE
    Inherits System.Windows.Forms.Form

    Private Sub txtPlazo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPlazo.TextChanged
        ' Nothing here runs unless iOpcEx1 is 1. Non-numeric text is ignored and leaves the due
        ' date as it was.
        If iOpcEx1 = 1 Then
            If IsNumeric(txtPlazo.Text) = True Then
                ' Val compares the two as numbers. With iPlazo 30, typing 45 shows the message and
                ' sets the text back to 30. A value equal to iPlazo is accepted.
                If Val(txtPlazo.Text) > Val(iPlazo) Then
                    MsgBox("El plazo de " & Me.txtPlazo.Text & " No puede ser mayor al establecido por el departamento de credito " & Trim(iPlazo) & " dias.", MsgBoxStyle.Exclamation, "Plazo de Cliente ")
                    ' Assigning Text raises this handler again with the capped value, which
                    ' sets the sale type, payment method and due date from it.
                    CmbTipoVenta.Text = "CONTADO"
                    CboMetodoPago.SelectedValue = "PUE"
                    Me.txtPlazo.Text = iPlazo
                    Me.txtPlazo.Focus()
                    Exit Sub
                End If
                ' The day count chooses the terms: more than zero days gives CREDITO with PPD, and
                ' zero or a negative count gives CONTADO with PUE.
                If Val(txtPlazo.Text) > 0 Then
                    CmbTipoVenta.Text = "CREDITO"
                    CboMetodoPago.SelectedValue = "PPD"
                End If
                If Val(txtPlazo.Text) <= 0 Then
                    CmbTipoVenta.Text = "CONTADO"
                    CboMetodoPago.SelectedValue = "PUE"
                End If
                ' The due date is the issue date in DpFecha plus the plazo in days, so a plazo of
                ' 15 lands 15 days after the picked date.
                txtFechaVence.Text = DateAdd(DateInterval.Day, CDbl(txtPlazo.Text), DpFecha.Value)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the due date in step when the issue date changes. It uses the same date plus plazo sum
    ''' as txtPlazo_TextChanged and the same iOpcEx1 gate.
    ''' </summary>
    Private Sub DpFecha_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DpFecha.ValueChanged
        If iOpcEx1 = 1 Then
            txtFechaVence.Text = DateAdd(DateInterval.Day, CDbl(txtPlazo.Text), DpFecha.Value)
        End If
    End Sub

    Private Sub BtnBuscarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscarCliente.Click
        ' Errors are skipped and the next statement still runs. A failed dialog or vendor fill
        ' therefore does not stop the client data load.
        On Error Resume Next
        ' Clients can be picked only while AccionPedidoVenta is 1 or 2. Any other value makes the
        ' button do nothing.
        If AccionPedidoVenta = 1 Or AccionPedidoVenta = 2 Then
            Call frmSelCliente.ShowDialog()
            ' Glb_IdCliente is read after the modal dialog returns. The vendor list is filled for
            ' that client before CargaDatosCliente loads the rest of its data.
            TxtCliente.Text = Glb_IdCliente
            pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), "")
            CargaDatosCliente()
        End If
    End Sub

    Private Sub cmdAgregaaArt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgregaaArt.Click
        ' Any runtime error, including a failed text-to-number conversion below, jumps to L1 and
        ' shows its description. Rows already added stay in the table.
        On Error GoTo L1

        If Me.TxtCodigoArticulo.Text.Trim.Length > 0 Then
            If Me.dtDetallePedidoVtaTempo.Rows.Count > 0 Then
                ' Duplicates are refused only for inventory articles (txtInventariable above
                ' zero), checked first in the temporary table and then in the main one.
                ' Non-inventory articles may appear more than once. And evaluates both sides.
                If Me.dtDetallePedidoVtaTempo.Select("CodigoArticulo='" & Me.TxtCodigoArticulo.Text.Trim & "'").Count > 0 And txtInventariable.Text > 0 Then
                    MsgBox("El articulo ya se encuentra en la cotizacion temporal que se generara,imposible de agregar ", MsgBoxStyle.Exclamation, "Articulo duplicado")
                    Exit Sub
                End If
            End If
            If Me.dtDetallePedidoVta.Rows.Count > 0 Then
                If Me.dtDetallePedidoVta.Select("CodigoArticulo='" & Me.TxtCodigoArticulo.Text.Trim & "'").Count > 0 And txtInventariable.Text > 0 Then
                    MsgBox("El articulo ya se encuentra en la cotizacion,imposible de agregar ", MsgBoxStyle.Exclamation, "Articulo duplicado")
                    Exit Sub
                End If
            End If

            ' The empty check comes first because comparing empty text with zero on the next test
            ' would raise a conversion error and land in L1.
            If Len(Trim(TxtPrecio.Text)) <= 0 Then
                MsgBox("El precio del articulo no puede ser menor o igual a cero ", MsgBoxStyle.Exclamation, "Precio Venta incorrecto")
                TxtPrecio.Focus()
                Exit Sub
            End If
            If TxtPrecio.Text <= 0 Then
                MsgBox("El precio del articulo no puede ser menor o igual a cero ", MsgBoxStyle.Exclamation, "Precio Venta incorrecto")
                TxtPrecio.Focus()
                Exit Sub
            End If
            ' Totals are recomputed before the stock check so the tax, amount, discount and
            ' subtotal boxes copied into the row below are current.
            CalcularTotalArticulo()
            If txtInventariable.Text > 0 Then
                Dim CantArtEnc As Decimal
                ' For inventory articles, stock found for the company, branch and article decides
                ' whether the line must be an over-order. None in stock, or less than the quantity
                ' (3 found for 5 asked), blocks the add unless the freight combo has items and the
                ' over-order box is checked.
                CantArtEnc = ValidaDisponibilidad_Articulo(Glb_Id_Empresa, Me.cboSucursal.Text.Trim, TxtCodigoArticulo.Text)
                If CantArtEnc <= 0 Then
                    If CboTipoFletePedido.Items.Count <= 0 Or chkSobrePedido.Checked = False Then
                        MsgBox("Debes especificar el tipo de flete sobre pedido para el articulo " & TxtCodigoArticulo.Text & " ", MsgBoxStyle.Exclamation, "Articulo sin disponibilidad")
                        chkSobrePedido.Focus()
                        Exit Sub
                    End If
                Else
                    If CantArtEnc < txtCantidad.Text Then
                        If CboTipoFletePedido.Items.Count <= 0 Or chkSobrePedido.Checked = False Then
                            MsgBox("Debes especificar el tipo de flete sobre pedido para el articulo " & TxtCodigoArticulo.Text & " ", MsgBoxStyle.Exclamation, "Articulo con disponibilidad menor a la solicitada")
                            chkSobrePedido.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            End If


            ' The new row takes its values from the capture boxes. Quantities and prices go
            ' through CDbl, and money amounts through FormatNumber with two decimals.
            RowTemDetalle = Me.dtDetallePedidoVta.NewRow
            RowTemDetalle.Item("Movimiento") = Me.txtMovimiento.Text.Trim
            RowTemDetalle.Item("Division") = Me.txtDivision.Text
            RowTemDetalle.Item("Depto") = Me.txtDepto.Text
            RowTemDetalle.Item("Familia") = Me.txtFamilia.Text
            RowTemDetalle.Item("Inventariable") = Me.txtInventariable.Text
            RowTemDetalle.Item("CodigoArticulo") = Me.TxtCodigoArticulo.Text
            RowTemDetalle.Item("Descripcion") = Me.TxtNombreArticulo.Text.Trim
            RowTemDetalle.Item("unidadvta") = Me.CboUnidadVta.Text.Trim
            RowTemDetalle.Item("cantidad") = CDbl(Me.txtCantidad.Text)
            RowTemDetalle.Item("Disponible") = CDbl(Me.txtDisponible.Text)
            RowTemDetalle.Item("preciovta") = CDbl(Me.TxtPrecio.Text)
            RowTemDetalle.Item("iva") = CDbl(Me.CboTasaImpArt.Text)
            RowTemDetalle.Item("impiva") = FormatNumber(Me.TxtImpIva.Text, 2)
            RowTemDetalle.Item("importe") = FormatNumber(Me.TxtImporte.Text, 2)
            RowTemDetalle.Item("porcdscto") = CDbl(Me.txtPorcDescuento.Text)
            RowTemDetalle.Item("dscto") = FormatNumber(Me.TxtDescuento.Text, 2)
            RowTemDetalle.Item("subtotal") = FormatNumber(Me.TxtSubTotal.Text, 2)
            RowTemDetalle.Item("preciolista") = FormatNumber(Me.txtPrecioLista.Text, 2)
            If chkSobrePedido.Checked = True Then
                RowTemDetalle.Item("SobrePedido") = True
                ' An empty percentage is written back as 0 so the CDbl on the next line does not
                ' fail.
                If txt_PorcSobrePedido.Text.Trim.Length <= 0 Then txt_PorcSobrePedido.Text = 0
                RowTemDetalle.Item("Porc_Sobre_Pedido") = CDbl(Me.txt_PorcSobrePedido.Text)
            Else
                RowTemDetalle.Item("SobrePedido") = False
                RowTemDetalle.Item("Porc_Sobre_Pedido") = 0
            End If
            RowTemDetalle.Item("id_precio") = iPrecioxCliente
            ' Only the labour codes MO and MOP, compared trimmed and upper-cased, carry the
            ' selected employee. Every other article stores 0.
            If Me.TxtCodigoArticulo.Text.Trim.ToUpper = "MO" Or Me.TxtCodigoArticulo.Text.Trim.ToUpper = "MOP" Then
                RowTemDetalle.Item("id_empleado") = Me.cboEmpleado.SelectedValue
            Else
                RowTemDetalle.Item("id_empleado") = 0
            End If
            RowTemDetalle.Item("PedidoTaller") = ""
            RowTemDetalle.Item("costo") = CDbl(TxtCosto.Text)
            RowTemDetalle.Item("c_ClaveUnidad") = Me.CboUnidadVta.SelectedValue
            RowTemDetalle.Item("c_ClaveProdServ") = txtCveProdServ.Text
            RowTemDetalle.Item("c_Impuesto") = Me.CboImpuestoArt.SelectedValue
            RowTemDetalle.Item("c_TipoFactor") = Me.CboTipoFactorArt.SelectedValue
            ' The tax rate is stored as a fraction, so a rate of 16 becomes 0.16.
            RowTemDetalle.Item("c_Tasa") = (Me.CboTasaImpArt.Text / 100)
            dtDetallePedidoVta.Rows.Add(RowTemDetalle)

            ' When at least one line is an over-order, the freight row is rebuilt from scratch.
            ' Without any over-order line, an existing freight row is left as it is.
            If dtDetallePedidoVta.Compute("count(codigoArticulo)", "SobrePedido=1") > 0 Then
                Dim dblIvaFlete As Double
                Dim subTotalIvaFlete As Double
                Dim PorcIva As Double
                Dim CostoFlete As Double

                ' Freight always carries a fixed 16 percent tax, whatever the articles' own rates
                ' are.
                PorcIva = 16

                ' Removing the old freight row (code ---) keeps a single freight line. Select
                ' returns current rows only, so the deleted row is not counted again. If the new
                ' freight comes to zero, no freight row remains.
                For Each DeleteRowDetalle As DataRow In dtDetallePedidoVta.Select("CodigoArticulo='---'", "")
                    DeleteRowDetalle.Delete()
                Next
                CostoFlete = 0
                ' A negative stock charges freight on the whole quantity. A stock of zero up to
                ' the quantity charges only the missing units. A stock at or above the quantity
                ' adds nothing. Example: price 100, quantity 5, stock 2, 10 percent gives 100 × 3
                ' × 0.10 = 30.
                For Each RowDet As DataRow In dtDetallePedidoVta.Select("SobrePedido=1", "")
                    If RowDet.Item("disponible") < 0 Then
                        CostoFlete = CostoFlete + (RowDet.Item("PrecioVta") * RowDet.Item("Cantidad") * (RowDet.Item("Porc_Sobre_Pedido") / 100))
                    ElseIf RowDet.Item("disponible") < RowDet.Item("Cantidad") Then
                        CostoFlete = CostoFlete + (RowDet.Item("PrecioVta") * (RowDet.Item("Cantidad") - RowDet.Item("disponible")) * (RowDet.Item("Porc_Sobre_Pedido") / 100))
                    End If
                Next
                ' With freight 30, the tax is 4.8 and the subtotal is 34.8. The freight row has
                ' quantity 1, price and amount 30, no discount and no cost, and it is not an
                ' over-order itself, so it never adds to the freight.
                If CostoFlete > 0 Then
                    dblIvaFlete = CostoFlete * (PorcIva / 100)
                    subTotalIvaFlete = CostoFlete + dblIvaFlete
                    RowTemDetalle = Me.dtDetallePedidoVta.NewRow
                    RowTemDetalle.Item("Movimiento") = Me.txtMovimiento.Text.Trim
                    RowTemDetalle.Item("Division") = ""
                    RowTemDetalle.Item("Depto") = ""
                    RowTemDetalle.Item("Familia") = ""
                    RowTemDetalle.Item("Inventariable") = 0
                    RowTemDetalle.Item("CodigoArticulo") = "---"
                    RowTemDetalle.Item("Descripcion") = "SERVICIO DE FLETE URGENCIA"
                    RowTemDetalle.Item("unidadvta") = "ACTIVIDAD"
                    RowTemDetalle.Item("cantidad") = 1
                    RowTemDetalle.Item("Disponible") = 1
                    RowTemDetalle.Item("preciovta") = CostoFlete
                    RowTemDetalle.Item("iva") = PorcIva
                    RowTemDetalle.Item("impiva") = FormatNumber(dblIvaFlete, 2)
                    RowTemDetalle.Item("importe") = FormatNumber(CostoFlete, 2)
                    RowTemDetalle.Item("porcdscto") = 0.0
                    RowTemDetalle.Item("dscto") = FormatNumber(0, 2)
                    RowTemDetalle.Item("subtotal") = FormatNumber(subTotalIvaFlete, 2)
                    RowTemDetalle.Item("preciolista") = FormatNumber(CostoFlete, 2)
                    RowTemDetalle.Item("SobrePedido") = False
                    RowTemDetalle.Item("Porc_Sobre_Pedido") = 0
                    RowTemDetalle.Item("id_precio") = iPrecioxCliente
                    RowTemDetalle.Item("id_empleado") = 0
                    RowTemDetalle.Item("PedidoTaller") = ""
                    RowTemDetalle.Item("costo") = 0.0
                    ' The fixed unit, product and tax codes on the freight row are stored as
                    ' given. They are not taken from any article.
                    RowTemDetalle.Item("c_ClaveUnidad") = "ACT"
                    RowTemDetalle.Item("c_ClaveProdServ") = "72151802"
                    RowTemDetalle.Item("c_Impuesto") = "002"
                    RowTemDetalle.Item("c_TipoFactor") = "Tasa"
                    RowTemDetalle.Item("c_Tasa") = (PorcIva / 100)
                    dtDetallePedidoVta.Rows.Add(RowTemDetalle)
                End If
            End If

            ' After rebinding the grid the document totals are recomputed and the capture boxes
            ' cleared, ready for the next article code.
            Me.GridArti.DataSource = dtDetallePedidoVta
            TotalesCotizacion()
            Call resetArticulo()
            TxtCodigoArticulo.Focus()
        Else
            MsgBox("Debes especificar el Articulo a Agregar", MsgBoxStyle.Exclamation, "Agregando Articulo ")
        End If

        ' Exit Sub keeps the normal path from running into the error handler below.
        Exit Sub
L1:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar agregar articulo")
    End Sub

    ''' <summary>
    ''' Leaving the quantity box sets an empty value to 1 and recomputes. Non-numeric text is also
    ''' set to 1, but the method exits without recomputing.
    ''' </summary>
    Private Sub txtCantidad_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCantidad.LostFocus
        If Me.txtCantidad.Text.Trim.Length <= 0 Then txtCantidad.Text = 1

        If IsNumeric(txtCantidad.Text) = False Then
            Me.txtCantidad.Text = 1
            Exit Sub
        End If
        CalcularTotalArticulo()
    End Sub

    Private Sub TxtPrecio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrecio.LostFocus
        ' With no article's list price there is nothing to check the price against. An empty or
        ' non-numeric price goes back to the list price.
        If Not IsNumeric(txtPrecioLista.Text) Then Exit Sub
        If Not IsNumeric(TxtPrecio.Text) Then GoTo RestablecerPrecio
        ' An approval already recorded for this article accepts any typed price without another
        ' check.
        If iTienePrecioAutorizado = 1 Then
            CalcularTotalArticulo()
            Exit Sub
        End If
        ' Status 0 means pending and -1 means rejected. Any other value means approved, which sets
        ' iTienePrecioAutorizado, and the price is then accepted as above.
        If RevizasihayAutorizacion() = True Then
            'Tiene Solicitud de Autorizacion
            If sEstatusAutorizacion = 0 Then
                Call MsgBox("La Solicitud de precio para este articulo  aun no ha sido autorizada", MsgBoxStyle.Information, "Solicitud en estatus Pendiente")
                GoTo RestablecerPrecio
            End If
            If sEstatusAutorizacion = -1 Then
                Call MsgBox("La Solicitud de precio para este articulo  ha sido rechazada ", MsgBoxStyle.Information, "Solicitud en estatus Pendiente")
                If MsgBox("Deseas solicitar una autorizacion  de precio nuevamente para esta cotizacion?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Solictud de Autorizacion de Precio") = MsgBoxResult.Yes Then
                    If RealizarSolicitudPrecio() = True Then
                        Call MsgBox("La Solicitud de precio ha sido realizada satisfactoriamente", MsgBoxStyle.Information, "Solicitud de Autorizacion de Precio")
                        GoTo RestablecerPrecio
                    Else
                        Call MsgBox("La Solicitud de precio no ha podido ser registrada", MsgBoxStyle.Critical, "Solicitud de Autorizacion de Precio")
                        GoTo RestablecerPrecio
                    End If
                Else
                    GoTo RestablecerPrecio
                End If
            End If
        End If
        ' Without approval, a price below list offers a new request. Whether it is requested,
        ' refused or fails, the box goes back to the list price until approval arrives. A price at
        ' or above list is accepted as typed.
        If iTienePrecioAutorizado <> 1 And CDbl(TxtPrecio.Text) < CDbl(txtPrecioLista.Text) Then
            If MsgBox("El precio capturado esta por debajo del precio de lista, deseas solicitar una autorizacion de precio para esta cotizacion?", vbYesNo + vbQuestion, "Solictud de Autorizacion de Precio") = vbYes Then
                If RealizarSolicitudPrecio() = True Then
                    Call MsgBox("La Solicitud de precio ha sido realizada satisfactoriamente", MsgBoxStyle.Information, "Solicitud de Autorizacion de Precio")
                    GoTo RestablecerPrecio
                Else
                    GoTo RestablecerPrecio
                End If
            Else
                GoTo RestablecerPrecio
            End If
        End If
        CalcularTotalArticulo()
        Exit Sub
RestablecerPrecio:
        ' Restores the list price, returns focus so the user can retype, and recomputes the totals
        ' with the restored price.
        TxtPrecio.Text = FormatNumber(txtPrecioLista.Text)
        Me.TxtPrecio.Focus()
        CalcularTotalArticulo()
    End Sub

    ''' <summary>
    ''' Looks up the approval requests for the current movement and article and returns True when at
    ''' least one exists. Each row read overwrites sEstatusAutorizacion, so the last row decides the
    ''' messages shown. iTienePrecioAutorizado is only ever set to 1 here, never cleared. On an
    ''' error the function shows a message and returns whatever value it had already reached.
    ''' </summary>
    Public Function RevizasihayAutorizacion() As Boolean
        On Error GoTo Dio_Error

        RevizasihayAutorizacion = False

        Dim sSQL As String
        Dim dr_Consulta As SqlDataReader
        Dim cmd_Consulta As SqlCommand

        sSQL = "select estatus from VtasAutorizaPrecios where Movimiento =@Movimiento and Articulo =@Articulo"


        ' Both values are passed as parameters. The movement is sent untrimmed and the article
        ' trimmed.
        cmd_Consulta = New SqlCommand(sSQL, Conexiones.Glb_cnnServer)
        cmd_Consulta.Parameters.AddWithValue("@Movimiento", Me.txtMovimiento.Text)
        cmd_Consulta.Parameters.AddWithValue("@Articulo", Me.TxtCodigoArticulo.Text.Trim)
        dr_Consulta = cmd_Consulta.ExecuteReader()
        ' No rows returns False, leaving sEstatusAutorizacion and the approval flag as they were.
        ' The reader is closed on each way out, so the shared connection is free for the next
        ' command.
        If Not dr_Consulta.HasRows Then
            dr_Consulta.Close()
            Exit Function
        End If

        ' With several requests on file, one approved row anywhere is enough to set the flag, even
        ' if a later pending or rejected row sets the status.
        Do While dr_Consulta.Read
            RevizasihayAutorizacion = True
            Me.sEstatusAutorizacion = dr_Consulta.Item("Estatus")
            If Me.sEstatusAutorizacion <> 0 And Me.sEstatusAutorizacion <> -1 Then
                Me.iTienePrecioAutorizado = 1
            End If
        Loop
        dr_Consulta.Close()

        Exit Function
Dio_Error:
        If dr_Consulta IsNot Nothing Then dr_Consulta.Close()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error RevizasihayAutorizacion")
    End Function

    ''' <summary>
    ''' Asks for a reason and records a price request for the current movement and article, pairing
    ''' the list price with the typed price. It returns True once the insert runs, and False when
    ''' cancelled or on error.
    ''' </summary>
    Public Function RealizarSolicitudPrecio() As Boolean
        On Error GoTo Dio_Error
        RealizarSolicitudPrecio = False

        Dim sSQL As String
        Dim dr_Consulta As SqlDataReader
        Dim cmd_Consulta As SqlCommand

        ''PEDIR LA JUSTIFICACION
        Me.sConceptoAutorizacion = InputBox("Concepto :", "Concepto de Solicitud de Autorizacion de Precios")
        ' A blank reason, which is also what InputBox returns on Cancel, ends the request before
        ' anything is written.
        If Me.sConceptoAutorizacion.Trim.Length = 0 Then
            MsgBox("La solicitud ha sido cancelada ", MsgBoxStyle.Information, "Solicitud de Autorizacion de Precios")
            Exit Function
        End If

        ' Reasons longer than 50 characters after trimming are refused rather than cut. An
        ' accepted reason is stored as typed, surrounding spaces included.
        If Me.sConceptoAutorizacion.Trim.Length > 50 Then
            MsgBox("La descripcion es demasiado extensa,La solicitud ha sido cancelada ", MsgBoxStyle.Information, "Solicitud de Autorizacion de Precios")
            Exit Function
        End If

        sSQL = " Insert into  VtasAutorizaPrecios   (movimiento,articulo,preciolista,preciosolicitado,concepto,Fechasolicita,solicita,id_usuario,Fum )"
        sSQL = sSQL & " values ("
        sSQL = sSQL & "@movimiento,"
        sSQL = sSQL & "@articulo,"
        sSQL = sSQL & "@preciolista,"
        sSQL = sSQL & "@preciosolicitado,"
        sSQL = sSQL & "@concepto,"
        sSQL = sSQL & "@Fechasolicita,"
        sSQL = sSQL & "@solicita,    "
        sSQL = sSQL & "@id_usuario,    "
        sSQL = sSQL & "@Fum)"

        cmd_Consulta = New SqlCommand(sSQL, Conexiones.Glb_cnnServer)
        cmd_Consulta.Parameters.AddWithValue("@movimiento", Me.txtMovimiento.Text.Trim)
        cmd_Consulta.Parameters.AddWithValue("@articulo", Me.TxtCodigoArticulo.Text.Trim)
        cmd_Consulta.Parameters.AddWithValue("@preciolista", CDbl(Me.txtPrecioLista.Text))
        cmd_Consulta.Parameters.AddWithValue("@preciosolicitado", CDbl(Me.TxtPrecio.Text))
        cmd_Consulta.Parameters.AddWithValue("@concepto", Me.sConceptoAutorizacion)
        ' Both dates are sent as text: Fechasolicita day first and Fum year first. The column
        ' types on the server decide how each is read.
        cmd_Consulta.Parameters.AddWithValue("@Fechasolicita", Format(Date.Now, "dd/MM/yyyy"))
        cmd_Consulta.Parameters.AddWithValue("@solicita", Trim(Glb_Id_Usuario))
        cmd_Consulta.Parameters.AddWithValue("@id_usuario", Trim(Glb_Id_Usuario))
        cmd_Consulta.Parameters.AddWithValue("@Fum", Format(Date.Now, "yyyy/MM/dd"))
        dr_Consulta = cmd_Consulta.ExecuteReader()
        ' The insert returns no rows: the request is made once it runs, and an error goes to
        ' Dio_Error with False. A row, if one comes back, gives its Estatus.
        RealizarSolicitudPrecio = True
        If Not dr_Consulta.HasRows Then
            dr_Consulta.Close()
            Exit Function
        End If

        Do While dr_Consulta.Read
            RealizarSolicitudPrecio = True
            Me.sEstatusAutorizacion = dr_Consulta.Item("Estatus")
        Loop
        dr_Consulta.Close()

        Exit Function
Dio_Error:
        If dr_Consulta IsNot Nothing Then dr_Consulta.Close()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error RevizasihayAutorizacion")
    End Function

    ''' <summary>
    ''' Leaving the tax factor combo recomputes the article's totals, so the row added next uses the
    ''' current factor.
    ''' </summary>
    Private Sub CboIVA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboTipoFactorArt.LostFocus
        CalcularTotalArticulo()
    End Sub
End Class
