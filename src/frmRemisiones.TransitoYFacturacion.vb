' Adds the in-transit amount to the stock fields when the option is toggled, colours the sale
' frame by document type, and turns a selected remission into an invoice. A field remembers the
' amount added, so unchecking removes the same amount. The in-transit quantity comes from a stored
' procedure into the text box that the toggle reads.
Imports torreVio.Conexiones
Imports torreVio.consultasGenericasFacturacion

Partial Public Class frmRemisiones
    Inherits System.Windows.Forms.Form

#Region "EnTransito"
    ''' <summary>
    ''' Amount last added to existence and available; it is zero while the in-transit option is off.
    ''' </summary>
    Private _EnTransitoSumado As Decimal

    ''' <summary>
    ''' Checking adds the in-transit value to both stock boxes; unchecking subtracts the stored
    ''' amount and resets it. For example, existence 10 with 4 in transit shows 14, then 10 again.
    ''' Under Resume Next, a failed parse skips only that line.
    ''' </summary>
    Private Sub EnableDiseableTransito()
        On Error Resume Next
        If chkSobrePedido.Checked = True Then
            txt_EnTransito.Enabled = True
            _EnTransitoSumado = Decimal.Parse(txt_EnTransito.Text)
            TxtExistencia.Text = Decimal.Parse(TxtExistencia.Text) + _EnTransitoSumado
            txtDisponible.Text = Decimal.Parse(txtDisponible.Text) + _EnTransitoSumado
        Else
            txt_EnTransito.Enabled = False
            TxtExistencia.Text = Decimal.Parse(TxtExistencia.Text) - _EnTransitoSumado
            txtDisponible.Text = Decimal.Parse(txtDisponible.Text) - _EnTransitoSumado
            _EnTransitoSumado = 0
        End If
    End Sub

#End Region
    ''' <summary>
    ''' Any other type leaves the colour at Color.Empty.
    ''' </summary>
    Public Sub CambiarBackColorTipoDocto(ByVal Tipo As String)
        Dim bkColorTipoDocto As Color
        Select Case Tipo
            Case "COTIZACION"
                bkColorTipoDocto = Color.LightYellow
            Case "PEDIDO_VTA"
                bkColorTipoDocto = Color.Azure
            Case "FACTURA"
                bkColorTipoDocto = Color.White
        End Select

        FrameVenta.BackColor = bkColorTipoDocto
        txtRegimenFiscal.BackColor = bkColorTipoDocto
        txtc_RegimenFiscal.BackColor = bkColorTipoDocto
    End Sub

    Private Sub cboTipoDocumento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboTipoDocumento.KeyPress
        ' Marking every key press as handled blocks typing, so a value can only be picked from the
        ' list.
        e.Handled = True
    End Sub

    Private Sub TraerCantidadArticuloenTransito()
        Dim params As New Dictionary(Of String, Object) From {
            {"nameProcedure", "Prov.SPR_TraerPedidosArticuloEnTransito"},
            {"@Empresa", Glb_Id_Empresa},
            {"@Sucursal", cboSucursal.Text},
            {"@Movimiento", txtMovimiento.Text},
            {"@Articulo", TxtCodigoArticulo.Text},
            {"@opcion", 2},
            {"@iError", 0},
            {"@msg", ""}
        }
        ' The quantity is the first column of the first returned row.
        Dim Cantidad As Decimal = CDec(_ClaseGenerica.GetConsultaSP(params).Rows(0)(0).ToString)
        txt_EnTransito.Text = Cantidad
    End Sub
    Private Sub BtnGeneraFactura_Click(sender As Object, e As EventArgs) Handles BtnGeneraFactura.Click
        ' Any error jumps to the end of the handler, which restores the cursor and shows a message.
        On Error GoTo L0
        Dim Index As Integer = Grid.CurrentRow.Index
        Cursor.Current = Cursors.WaitCursor
        If Index >= 0 Then
            Dim CodigoPedido As String = Grid.Rows(Index).Cells("ColVenta").Value
            Dim Status As String() = DameEstatusPedidoVenta(CodigoPedido)
            Dim StatusCotizacion As String
            Dim TipoCotizacion As String

            ' A first element of "0" means no data was found; otherwise elements 1 and 2 hold the
            ' status and type.
            If Status(0) = "0" Then
                MsgBox("No se ha podido localizado informacion para la Remision : " & CodigoPedido, MsgBoxStyle.Exclamation, "Error al verificar datos de cotizacion")
                Me.Cursor = Cursors.Default
            Else

                StatusCotizacion = Status(1)
                TipoCotizacion = Status(2)

                ' Only remissions with status "ACTUALIZAD" are invoiced; others pass without a
                ' message.
                If StatusCotizacion = "ACTUALIZAD" Then
                    Glb_cnnServer.Dispose()
                    Dim StatusGeneracionF As String() = CLI_SP_FacturaRemision(CodigoPedido.Trim())
                    ' "0" signals success, with the new invoice number in the second element.
                    If StatusGeneracionF(0) = "0" Then
                        MsgBox("Se Genero la Factura " & StatusGeneracionF(1) & " de la Remision " & CodigoPedido & " ", MsgBoxStyle.Information, "Remision Facturada ")
                        RellenaGrid()
                    End If

                End If

            End If

        End If
        ' Leaving here keeps the success path from falling into the error block.
        Exit Sub
L0:
        Cursor.Current = Cursors.Default
        MsgBox("Error al generar la factura: " & Err.Description, MsgBoxStyle.Critical, "Error al facturar")
    End Sub
End Class
