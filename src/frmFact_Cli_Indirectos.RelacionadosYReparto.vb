' Lets the user attach related CFDI documents to an invoice and choose a delivery address for a
' sale picked in the grid. The add handler pre-fills a selection dialog with the client, branch
' and currency. After the dialog closes, it reads the chosen document key and UUID from shared
' NetVariables values and appends them as a row to dtRelCfdi, the table behind the
' related-documents list. Obtener_InfoMovSel copies the grid's current row into form-level fields.
' The delivery-address handler calls it first, checks the sale's status, and then hands those
' fields to the address dialog.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports System.IO.Compression
Imports System.Drawing.Imaging
Imports System.Net.Mail
Imports Microsoft.VisualBasic
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SqlClient
Imports System.Security.Cryptography.X509Certificates
Imports torreVio.lib_r

Partial Public Class frmFact_Cli_Indirectos
    Inherits System.Windows.Forms.Form

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' A related document can only be searched for once a client is entered.
        If Len(Trim(TxtCliente.Text)) <= 0 Then
            MsgBox("Debes Especificar el Cliente ", MsgBoxStyle.Exclamation, "Cliente no valido")
            Exit Sub
        End If
        My.Forms.frmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text
        My.Forms.frmSelCFDiaRelacionar.cboSucursal.Text = cboSucursal.Text
        My.Forms.frmSelCFDiaRelacionar.txtId_Cliente.Text = TxtCliente.Text
        My.Forms.frmSelCFDiaRelacionar.txtMonedaDefault.Text = CStr(CboMoneda.SelectedValue)
        My.Forms.frmSelCFDiaRelacionar.txtSucursalDefault.Text = CStr(cboSucursal.SelectedValue)
        My.Forms.frmSelCFDiaRelacionar.txtTipoDoctoDefault.Text = "FACTURA"
        My.Forms.frmSelCFDiaRelacionar.ShowDialog()
        ' The selection dialog reports its choice through Glb_sUUIDRel. A blank value is treated
        ' as no selection, so no row is added.
        If Len(Trim(NetVariables.Glb_sUUIDRel)) > 0 Then
            Dim rowRelCfdi As DataRow

            rowRelCfdi = dtRelCfdi.NewRow

            ' Columns are filled by position: movement, related document key, then UUID. The list
            ' shows the key ("Cve_Documento_Rel") and uses the UUID ("UUID_Rel") as its value.
            rowRelCfdi.Item(0) = txtMovimiento.Text
            rowRelCfdi.Item(1) = NetVariables.Glb_sCveDocumentoFacturaRel
            rowRelCfdi.Item(2) = NetVariables.Glb_sUUIDRel

            dtRelCfdi.Rows.Add(rowRelCfdi)
            listCfdiRelacionados.DataSource = dtRelCfdi
            listCfdiRelacionados.DisplayMember = "Cve_Documento_Rel"
            listCfdiRelacionados.ValueMember = "UUID_Rel"
        End If
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        If listCfdiRelacionados.Items.Count > 0 Then
            ' The row is removed by the list's selected position. This works because the list is
            ' bound straight to dtRelCfdi, so list index 2 is table row 2.
            dtRelCfdi.Rows.RemoveAt(listCfdiRelacionados.SelectedIndex)
            listCfdiRelacionados.DataSource = dtRelCfdi
        End If
    End Sub

    Private Sub TxtClienteConsulta_TextChanged(sender As Object, e As EventArgs) Handles TxtClienteConsulta.TextChanged

    End Sub

    Private Sub TxtCliente_TextChanged(sender As Object, e As EventArgs) Handles TxtCliente.TextChanged


    End Sub

    Private Sub TxtCodigoArticulo_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles TxtCodigoArticulo.PreviewKeyDown

    End Sub

    Public Sub Obtener_InfoMovSel()
        If Grid.Rows.Count > 0 Then
            ' Values come from the grid's current row, not from any multi-row selection.
            Dim iReng As Integer = Grid.CurrentRow.Index
            If iReng >= 0 Then
                sId_ClienteSel = CStr(Grid.Rows(iReng).Cells("ColCliente").Value)
                sRFC_ClienteSel = CStr(Grid.Rows(iReng).Cells("ColRFC").Value)
                sNombreClienteSel = CStr(Grid.Rows(iReng).Cells("ColNombreCliente").Value)
                sMovimientoSel = CStr(Grid.Rows(iReng).Cells("ColVenta").Value)
                ' The delivery type is always set to "2", whatever the row holds.
                sTipoEntregaSel = CStr(2)
                sId_SucursalSel = CStr(Grid.Rows(iReng).Cells("ColSucursal").Value)
                ' A branch value of "RENNOVIA" from the grid is passed on to the address form as
                ' "MATRIZ".
                If sId_SucursalSel.Equals("RENNOVIA") Then sId_SucursalSel = "MATRIZ"
                sTipoDoctoSel = CStr(Grid.Rows(iReng).Cells("ColTipoDocto").Value)
                sUUIDSel = CStr(Grid.Rows(iReng).Cells("ColUUID").Value)
                sEstatusSel = CStr(Grid.Rows(iReng).Cells("ColEstatus").Value)
                ' The amount cell is read as trimmed text and then converted with CDbl, which
                ' parses using the current culture.
                dTotalSel = CDbl(Grid.Rows(iReng).Cells("ColImporte").Value.ToString.Trim())
                ' Clears any related cancellation UUID left over from an earlier selection.
                sUUIDRelCANCSel = String.Empty
            End If
        End If
    End Sub

    Private Sub btnDomicilioReparto_Click(sender As Object, e As EventArgs) Handles btnDomicilioReparto.Click
        If Grid.Rows.Count > 0 Then
            Obtener_InfoMovSel()
            ' An empty client ID after reading the row is treated as no valid movement selected.
            If Len(Trim(sId_ClienteSel)) <= 0 Then
                MsgBox("Selecciona un movimiento para continuar", MsgBoxStyle.Exclamation, "Atencion")
                Exit Sub
            Else
                ' Element 1 of the returned status array is kept in EstatusPedidoVenta. Element 3
                ' equal to "1" means the customer has authorized the order, so the delivery data
                ' is locked.
                Dim DatosEstatusPedido() As String = Conexiones.DameEstatusPedidoVenta(sMovimientoSel)
                EstatusPedidoVenta = DatosEstatusPedido(1)
                If DatosEstatusPedido(3).ToString.Trim = "1" Then
                    MsgBox("El Documento Seleccionado : " + Trim(sMovimientoSel) + " ya fue autorizado por el Cliente, no es Posible Modificarlo. Si desea cambiar la información de entrega, notifique al coordinador de ventas de la sucursal", MsgBoxStyle.Critical, "Estatus Incorrecto")
                    Exit Sub
                End If
                ' The address dialog receives the client, name, branch (already remapped above)
                ' and movement, and it is shown modally.
                My.Forms.FrmSelDomicilioReparto.txtId_Cliente.Text = sId_ClienteSel
                My.Forms.FrmSelDomicilioReparto.TxtNombreCliente.Text = sNombreClienteSel
                My.Forms.FrmSelDomicilioReparto.txtId_Sucursal.Text = sId_SucursalSel
                My.Forms.FrmSelDomicilioReparto.txtMovimiento.Text = sMovimientoSel
                My.Forms.FrmSelDomicilioReparto.ShowDialog()
            End If
        End If
    End Sub

End Class
