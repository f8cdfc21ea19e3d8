' Handles the price, quantity and authorization steps of a sales document's item lines. It also
' removes lines from the detail table dtDetallePedidoVta, which is bound to GridArti. Detail rows
' are added either from a stored procedure result or as a generated freight service row with code
' "---". Each change to those rows ends by rebinding GridArti to the table. Quantity, price and
' tax factor edits call CalcularTotalArticulo when their control loses focus. Price authorization
' state is kept in shared fields (iTieneSolicitudPrecio, iTienePrecioAutorizado,
' dPrecioSolicitudAutorizado) and shared globals for promotions.
Imports System
Imports System.Data
Imports System.Data.DataView
Imports System.Security.Cryptography
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports Newtonsoft.Json.Linq
Imports Microsoft.SqlServer.Server
Imports CrystalDecisions.Windows.Forms
Imports ThoughtWorks.QRCode.Codec
Imports System.Drawing.Bitmap
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports System.Net.Mail
Partial Public Class frmRemisiones
    Inherits System.Windows.Forms.Form

    Public Function VTAS_SPR_EsArticuloMenudeo(ByVal Articulo As String, ByVal Cantidad As Double, ByVal Sucursal As String) As String()
        Dim Cmd As SqlCommand = Nothing
        Dim Row As String() = New String(2) {}
        Dim Lector As SqlDataReader
        On Error GoTo Error_

        ' Uses the shared open connection Conexiones.Glb_cnnServer; the command is never given a
        ' separate connection.
        Cmd = New SqlCommand("vtas.SPR_EsArticuloMenudeo", Conexiones.Glb_cnnServer)
        Cmd.CommandType = CommandType.StoredProcedure

        Cmd.Parameters.Add("@sEmpresa", SqlDbType.NVarChar, 25)
        Cmd.Parameters("@sEmpresa").Value = Glb_Id_Empresa
        Cmd.Parameters("@sEmpresa").Direction = ParameterDirection.Input

        Cmd.Parameters.Add("@sSucursal", SqlDbType.NVarChar, 25)
        Cmd.Parameters("@sSucursal").Value = Sucursal
        Cmd.Parameters("@sSucursal").Direction = ParameterDirection.Input

        Cmd.Parameters.Add("@sIdCliente", SqlDbType.NVarChar, 10)
        Cmd.Parameters("@sIdCliente").Value = Glb_IdCliente
        Cmd.Parameters("@sIdCliente").Direction = ParameterDirection.Input

        Cmd.Parameters.Add("@sArticulo", SqlDbType.NVarChar, 25)
        Cmd.Parameters("@sArticulo").Value = Articulo
        Cmd.Parameters("@sArticulo").Direction = ParameterDirection.Input

        Cmd.Parameters.Add("@iCantidad", SqlDbType.Decimal)
        Cmd.Parameters("@iCantidad").Value = Cantidad
        Cmd.Parameters("@iCantidad").Direction = ParameterDirection.Input

        ' Declared with precision 18 and scale 4, so the returned quantity keeps four decimal
        ' places.
        Cmd.Parameters.Add("@iCantidadN", SqlDbType.Decimal)
        Cmd.Parameters("@iCantidadN").Precision = 18
        Cmd.Parameters("@iCantidadN").Scale = 4
        Cmd.Parameters("@iCantidadN").Direction = ParameterDirection.Output

        Cmd.Parameters.Add("@msg", SqlDbType.NVarChar, 250)
        Cmd.Parameters("@msg").Direction = ParameterDirection.Output

        ' This first execution only reads the output parameters; result rows are not read here.
        Cmd.ExecuteNonQuery()

        Row(0) = Cmd.Parameters("@msg").Value
        ' The decimal output is stored into a String array slot through an implicit conversion.
        Row(1) = Cmd.Parameters("@iCantidadN").Value

        If Row(0) = "SI" Then
            ' Runs the same procedure a second time with the same parameter values, this time
            ' reading its result set.
            Lector = Cmd.ExecuteReader
            If Lector.HasRows = True Then
                Do While Lector.Read = True
                    ' Builds each row through the shared RowTemDetalle field rather than a local
                    ' variable.
                    RowTemDetalle = dtDetallePedidoVta.NewRow
                    RowTemDetalle.Item("Movimiento") = txtMovimiento.Text.Trim
                    RowTemDetalle.Item("Division") = Trim(Lector.Item("Division"))
                    RowTemDetalle.Item("Depto") = Trim(Lector.Item("Depto"))
                    RowTemDetalle.Item("Familia") = Trim(Lector.Item("Familia"))
                    RowTemDetalle.Item("Inventariable") = Trim(Lector.Item("Inventariable"))
                    RowTemDetalle.Item("CodigoArticulo") = Trim(Lector.Item("Articulo"))
                    RowTemDetalle.Item("Descripcion") = Trim(Lector.Item("Nombre"))
                    RowTemDetalle.Item("unidadvta") = Trim(Lector.Item("unidadvta"))
                    RowTemDetalle.Item("cantidad") = CDbl(Lector.Item("Cantidad"))
                    ' A line loaded this way starts with nothing pending and its full quantity
                    ' counted as available.
                    RowTemDetalle.Item("cantPendiente") = CDbl(0)
                    RowTemDetalle.Item("Disponible") = CDbl(Lector.Item("Cantidad"))
                    RowTemDetalle.Item("preciovta") = Lector.Item("preciovta")
                    RowTemDetalle.Item("precio") = Lector.Item("preciovta")
                    RowTemDetalle.Item("iva") = Lector.Item("ivaCal")
                    RowTemDetalle.Item("impiva") = Lector.Item("impiva")
                    RowTemDetalle.Item("importe") = Lector.Item("importe")
                    RowTemDetalle.Item("porcdscto") = CDbl(Lector.Item("porcdscto"))
                    RowTemDetalle.Item("dscto") = FormatNumber(Lector.Item("dscto"), 2)
                    RowTemDetalle.Item("ret") = 0.0
                    RowTemDetalle.Item("impret") = 0.0
                    RowTemDetalle.Item("subtotal") = FormatNumber(Lector.Item("subtotal"), 2)
                    RowTemDetalle.Item("preciolista") = FormatNumber(Lector.Item("preciolista"), 2)
                    RowTemDetalle.Item("SobrePedido") = False
                    RowTemDetalle.Item("Porc_Sobre_Pedido") = 0
                    RowTemDetalle.Item("id_precio") = Lector.Item("id_precio")
                    RowTemDetalle.Item("id_empleado") = 0
                    RowTemDetalle.Item("PedidoTaller") = ""
                    RowTemDetalle.Item("costo") = Lector.Item("CostoPromedio")

                    RowTemDetalle.Item("c_ClaveUnidad") = Trim(Lector.Item("c_ClaveUnidad"))
                    RowTemDetalle.Item("c_ClaveProdServ") = Trim(Lector.Item("c_ClaveProdServ"))
                    RowTemDetalle.Item("c_Impuesto") = Trim(Lector.Item("c_Impuesto"))
                    RowTemDetalle.Item("c_TipoFactor") = Trim(Lector.Item("c_TipoFactor"))
                    ' The procedure's rate comes as a percentage and is stored as a fraction, so
                    ' an ivaCal of 16 becomes a c_Tasa of 0.16.
                    RowTemDetalle.Item("c_Tasa") = CDbl(Trim(Lector.Item("ivaCal"))) / 100

                    ' Retention columns are always filled with fixed values and a zero rate, so
                    ' these lines never carry a retention amount.
                    RowTemDetalle.Item("c_ImpuestoR") = "002"
                    RowTemDetalle.Item("c_TipoFactorR") = "Tasa"
                    RowTemDetalle.Item("c_TasaR") = CDbl(0.0)

                    RowTemDetalle.Item("iTienePromo") = Lector.Item("TienePromocion")
                    RowTemDetalle.Item("TipoPromo") = Lector.Item("TipoPromocion")
                    RowTemDetalle.Item("ClavePromo") = Lector.Item("ClavePromocion")
                    RowTemDetalle.Item("OpcionPromo") = Lector.Item("OpcionPromocion")
                    RowTemDetalle.Item("Id_Promo") = Lector.Item("Id_Promocion")
                    dtDetallePedidoVta.Rows.Add(RowTemDetalle)

                Loop
            End If
            Lector.Close()
            ' Rebinding refreshes the grid so it shows the newly added rows.
            GridArti.DataSource = dtDetallePedidoVta
        End If

        VTAS_SPR_EsArticuloMenudeo = Row
        Cmd = Nothing
        Exit Function

Error_:
        Row(0) = "NO"
        Row(1) = 0
        If Lector IsNot Nothing AndAlso Not Lector.IsClosed Then Lector.Close()
        VTAS_SPR_EsArticuloMenudeo = Row
        Cmd = Nothing
        MsgBox("Error: " & Err.Description, MsgBoxStyle.Exclamation, "VTAS_SPR_EsArticuloMenudeo")

    End Function

    ''' <summary>
    ''' Spreads the amount in Valor across every grid row in proportion to each row's Importe. All
    ''' rows share one percentage. Because Valor is set to 0 here, every row gets PorcDscto 0 and
    ''' Dscto 0, and its subtotal becomes Importe plus ImpIVA.
    ''' </summary>
    Private Sub prorrateo()
        Dim Valor, Porcentaje, importeTotal, ImporteGrid As Double
        Dim Fila As DataGridViewRow
        Valor = 0
        Porcentaje = 0
        importeTotal = 0
        ImporteGrid = 0

        For Each Fila In Me.GridArti.Rows
            ImporteGrid = (ImporteGrid + Fila.Cells("Importe").Value)
        Next

        ' Porcentaje is Valor as a percentage of the grid total, and importeTotal is the same
        ' value as a fraction. For example, 50 over 1000 gives 5 and 0.05.
        Porcentaje = (Valor * 100) / ImporteGrid
        importeTotal = Porcentaje / 100
        ' Only the displayed percentage is rounded; each row's discount is computed from the
        ' unrounded fraction in importeTotal.
        Porcentaje = Math.Round(Porcentaje, 2)

        For Each Fila In Me.GridArti.Rows
            Fila.Cells("PorcDscto").Value = Porcentaje
            Fila.Cells("Dscto").Value = Math.Round((importeTotal * Fila.Cells("Importe").Value), 2)
            ' The subtotal subtracts the discount already written to the cell and then adds the
            ' row's IVA amount.
            Fila.Cells("subtotal").Value = Math.Round((Fila.Cells("Importe").Value - Fila.Cells("Dscto").Value) + Fila.Cells("ImpIVA").Value, 2)
        Next
    End Sub

    ''' <summary>
    ''' Normalizes the quantity, recalculates the line, and then opens the promotion picker if the
    ''' article has a promotion at this quantity.
    ''' </summary>
    Private Sub txtCantidad_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.LostFocus

        ' An empty box becomes 1 and still goes on to recalculate, while non-numeric text becomes
        ' 1 and leaves before any recalculation or promotion check.
        If txtCantidad.Text.Trim.Length <= 0 Then
            txtCantidad.Text = 1
        End If

        If IsNumeric(txtCantidad.Text) = False Then
            txtCantidad.Text = 1
            Exit Sub
        End If

        CalcularTotalArticulo()

        'Aqui checo si tiene promociones 
        If CLI_SP_Tiene_Promocion(Me.TxtCodigoArticulo.Text, CDbl(txtCantidad.Text), Me.cboSucursal.Text) = 1 Then
            Glb_iTienePromocion = 1
            ' Any existing default instance is discarded first, so the promotion dialog opens
            ' with a new instance each time.
            My.Forms.frmSeleccionarPromo = Nothing

            ' The previous promotion choice is cleared before the dialog opens, so a cancelled
            ' dialog leaves no stale option or key behind.
            Glb_sPromoOpcion = ""
            Glb_sClavePromocion = ""
            frmSeleccionarPromo.txtSucursal.Text = Me.cboSucursal.Text
            frmSeleccionarPromo.txtArticulo.Text = Me.TxtCodigoArticulo.Text
            frmSeleccionarPromo.txtCantidad.Text = txtCantidad.Text
            frmSeleccionarPromo.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' Enforces a minimum price before recalculating. The minimum is the special price when it
    ''' differs from the list price, and the list price otherwise. For example, with list 100,
    ''' special 90 and a typed 85, the box is reset to 90 and gets focus again.
    ''' </summary>
    Private Sub TxtPrecio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrecio.LostFocus

        If IsNumeric(TxtPrecio.Text) = False Then
            ' Non-numeric input is replaced by the special price before the comparisons, so the
            ' CDbl calls below get a number.
            TxtPrecio.Text = FormatNumber(txtPrecioEspecial.Text)
        End If
        If CDbl(txtPrecioEspecial.Text) <> CDbl(txtPrecioLista.Text) Then '--- Con precio especial
            If CDbl(TxtPrecio.Text) < CDbl(txtPrecioEspecial.Text) Then
                MsgBox("El precio capturado no puede estae por debajo del precio especial asignado", MsgBoxStyle.Exclamation, "Revisa tu informacion")
                TxtPrecio.Text = FormatNumber(txtPrecioEspecial.Text)
                TxtPrecio.Focus()
            End If
        Else '--- Sin Precio especial
            If CDbl(TxtPrecio.Text) < CDbl(txtPrecioLista.Text) Then
                MsgBox("El precio capturado no puede estae por debajo del precio de lista", MsgBoxStyle.Exclamation, "Revisa tu informacion")
                ' This branch is taken only when the special and list prices are equal, so
                ' resetting to the special price puts back the list price.
                TxtPrecio.Text = FormatNumber(txtPrecioEspecial.Text)
                TxtPrecio.Focus()
            End If
        End If

        CalcularTotalArticulo()

    End Sub

    ''' <summary>
    ''' Loads the active price request (estatus=1) for the current company, movement and article
    ''' into the form's authorization fields. If several rows match, the last one read wins.
    ''' </summary>
    Public Sub RevizasihayAutorizacion()
        On Error GoTo Err_drill
        Dim Consulta As String = " select Autorizado,PrecioSolicitado from CLI_PrecioxArtxMov where id_empresa =@id_empresa"
        Consulta = Consulta & " and Movimiento =@Movimiento and Articulo =@Articulo and estatus=1 "


        Dim Command As New SqlCommand(Consulta, Conexiones.Glb_cnnServer)
        Command.Parameters.AddWithValue("@id_empresa", If(Glb_Id_Empresa, ""))
        Command.Parameters.AddWithValue("@Movimiento", txtMovimiento.Text)
        Command.Parameters.AddWithValue("@Articulo", TxtCodigoArticulo.Text.Trim)
        Dim LectorSQL As SqlDataReader = Command.ExecuteReader

        If LectorSQL.HasRows = True Then
            Do While LectorSQL.Read = True
                iTieneSolicitudPrecio = 1
                iTienePrecioAutorizado = LectorSQL.Item("Autorizado")
                dPrecioSolicitudAutorizado = CDbl(LectorSQL.Item("PrecioSolicitado"))
            Loop
        Else
            ' With no request found, both flags are cleared but dPrecioSolicitudAutorizado keeps
            ' whatever value it held before.
            iTieneSolicitudPrecio = 0
            iTienePrecioAutorizado = 0
        End If
        LectorSQL.Close()
        Exit Sub

Err_drill:
        If LectorSQL IsNot Nothing AndAlso Not LectorSQL.IsClosed Then LectorSQL.Close()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error RevizasihayAutorizacion")
    End Sub

    ''' <summary>
    ''' Asks for a reason and records a price authorization request that holds the list price and
    ''' the typed price. It returns True only when the insert routine's first result element,
    ''' trimmed, is "0". Cancelling, an over-long reason or an error all return False.
    ''' </summary>
    Public Function RealizarSolicitudPrecio() As Boolean
        On Error GoTo Err_Control
        Dim oRes As Boolean = False


        sConceptoAutorizacion = InputBox("Concepto :", "Concepto de Solicitud de Autorizacion de Precios", "", -1, -1)
        ' The reason is checked after trimming, but it is stored and passed on exactly as typed.
        If sConceptoAutorizacion.Trim.Length = 0 Then
            MsgBox("La solicitud ha sido cancelada ", MsgBoxStyle.Information, "Solicitud de Autorizacion de Precios")
            Exit Function
        End If

        If sConceptoAutorizacion.Trim.Length > 50 Then
            MsgBox("La descripcion es demasiado extensa,La solicitud ha sido cancelada ", MsgBoxStyle.Information, "Solicitud de Autorizacion de Precios")
            Exit Function
        End If

        ' Indexes 0 to 5 are filled in the order the insert routine reads them. The prices are
        ' converted with CDec and then stored as strings.
        Dim atParam(6) As String
        atParam(0) = Me.txtMovimiento.Text.Trim
        atParam(1) = TxtCodigoArticulo.Text.Trim
        atParam(2) = TxtCliente.Text.Trim
        atParam(3) = CDec(txtPrecioLista.Text)
        atParam(4) = CDec(TxtPrecio.Text)
        atParam(5) = sConceptoAutorizacion


        If CLI_Inserta_Solicitud_PrecioxArtxMov(atParam)(0).ToString.Trim = "0" Then
            oRes = True
        Else
            oRes = False
        End If

        Return oRes

Err_Control:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error RealizarSolicitudPrecio")
    End Function

    ''' <summary>
    ''' Handles the tax factor combo's LostFocus, so changing the factor recalculates the current
    ''' line.
    ''' </summary>
    Private Sub CboIVA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboTipoFactorArt.LostFocus
        CalcularTotalArticulo()
    End Sub

    ''' <summary>
    ''' Removes the selected line and then rebuilds the single freight service row from the lines
    ''' that are still marked SobrePedido. Finally it refreshes the grid and the document totals.
    ''' </summary>
    Private Sub cmdQuitarArt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdQuitarArt.Click
        On Error GoTo oError

        If Me.GridArti.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevamente", MsgBoxStyle.Information, "No ahi Articulo seleccinado")
            Exit Sub
        End If

        ' The table row is taken from the current grid row's bound item. Rows with code "---" are
        ' the generated freight rows, which this method recreates itself.
        Dim FilaActual As DataRow = CType(GridArti.CurrentRow.DataBoundItem, DataRowView).Row
        If FilaActual("CodigoArticulo").ToString.Trim = "---" Then
            MsgBox("El Articulo No se puede eliminar manualmente ", MsgBoxStyle.Information, "Atencion")
            Exit Sub
        End If

        If FilaActual("PedidoTaller").ToString.Length <= 0 Then
            ' The table row is taken from the grid row's bound item, so the grid order does
            ' not matter.
            FilaActual.Delete()
            GridArti.DataSource = dtDetallePedidoVta
        Else
            ' A line that came from a workshop service order is copied to dtDetallePedidoVtaTempo
            ' before it is deleted from this document.
            dtDetallePedidoVtaTempo.Rows.Add(FilaActual.ItemArray)
            FilaActual.Delete()
            MsgBox("El Articulo sera cargado en otra cotizacion ya que proviene de un servicio de taller y no puedes eliminarlo ", MsgBoxStyle.Information, "Atencion")
        End If

        'Aqui antes de eliminar el detalle,quito todos los articulos de FLETE RAPIDO
        'y calculo de nuevo para ver si tiene sobrepeso
        Dim Eliminar() As DataRow = dtDetallePedidoVta.Select("CodigoArticulo='---'", "")
        For Each row1 As DataRow In Eliminar
            row1.Delete()
        Next

        If dtDetallePedidoVta.Compute("count(codigoArticulo)", "SobrePedido=1") > 0 Then
            Dim Tot, iva_c, Total As Double
            Tot = 0
            For Each row As DataRow In dtDetallePedidoVta.Select("SobrePedido=1", "")
                ' Each order-on-demand line adds its price times quantity times its surcharge
                ' percentage. For example, 100 × 2 × 10/100 gives 20.
                Tot = Tot + ((row("PrecioVta") * row("Cantidad")) * (row("Porc_Sobre_Pedido") / 100))

            Next
            ' IVA is a fixed 16% of the surcharge, so 20 gives 3.2 IVA and 23.2 in total.
            iva_c = Tot * 0.16
            Total = Tot + iva_c
            RowTemDetalle = dtDetallePedidoVta.NewRow
            RowTemDetalle.Item("Movimiento") = txtMovimiento.Text.Trim
            RowTemDetalle.Item("Division") = ""
            RowTemDetalle.Item("Depto") = ""
            RowTemDetalle.Item("Familia") = ""
            RowTemDetalle.Item("Inventariable") = 0
            RowTemDetalle.Item("CodigoArticulo") = "---"
            RowTemDetalle.Item("Descripcion") = "SERVICIO FLETE RAPIDO"
            RowTemDetalle.Item("unidadvta") = "N/A"
            RowTemDetalle.Item("cantidad") = 1
            RowTemDetalle.Item("Disponible") = 1
            RowTemDetalle.Item("preciovta") = Tot
            RowTemDetalle.Item("iva") = 16.0
            RowTemDetalle.Item("impiva") = FormatNumber(iva_c, 2)
            RowTemDetalle.Item("importe") = FormatNumber(Tot, 2)
            RowTemDetalle.Item("porcdscto") = 0.0
            RowTemDetalle.Item("dscto") = FormatNumber(0, 2)
            RowTemDetalle.Item("subtotal") = FormatNumber(Total, 2)
            RowTemDetalle.Item("preciolista") = FormatNumber(Tot, 2)
            ' The freight row is flagged SobrePedido False, so it never feeds into its own
            ' surcharge total.
            RowTemDetalle.Item("SobrePedido") = False
            RowTemDetalle.Item("Porc_Sobre_Pedido") = 0
            RowTemDetalle.Item("id_precio") = iPrecioxCliente
            RowTemDetalle.Item("id_empleado") = 0
            RowTemDetalle.Item("PedidoTaller") = ""
            dtDetallePedidoVta.Rows.Add(RowTemDetalle)
        End If

        GridArti.DataSource = dtDetallePedidoVta
        ' Totals are recomputed only after the freight row has been rebuilt, so they include it.
        TotalesDocumentoVta()
        Exit Sub

oError:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al intentar agregar articulo")
    End Sub

End Class
