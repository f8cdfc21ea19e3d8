Partial Public Class frmDashObjetivosCobranza
    Inherits System.Windows.Forms.Form

    Private Sub lbZonas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbZonas.SelectedIndexChanged
        aminlb = True
        ChkZonas.Checked = False
        If lbZonas.SelectedItems.Count = 0 Then
            ChkZonas.Checked = False
        End If
        ' The "all" box ends checked only when every item is selected; an empty list counts too,
        ' since 0 items equals 0 selected.
        If lbZonas.Items.Count = lbZonas.SelectedItems.Count Then
            ChkZonas.Checked = True
        End If

        ' Branch choices depend on the chosen zones, so both tables are emptied and the branch
        ' list is rebuilt from the new zones.
        dtVtsZonas.Rows.Clear()
        dtVtsSucursales.Rows.Clear()
        ValoresSelecciones(dtVtsZonas, lbZonas, 0, 2)
        RellenarListaSucursales(lbSucursales, dtVtsZonas, Nothing)
        aminlb = False

        ' This runs after aminlb is back to False.
        ChkSucursales.Checked = False
    End Sub

    Private Sub lbSucursales_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbSucursales.SelectedIndexChanged
        aminlb = True
        ChkSucursales.Checked = False
        If lbSucursales.SelectedItems.Count = 0 Then
            ChkSucursales.Checked = False
        End If
        If lbSucursales.Items.Count = lbSucursales.SelectedItems.Count Then
            ChkSucursales.Checked = True
        End If
        dtVtsSucursales.Rows.Clear()
        ValoresSelecciones(dtVtsSucursales, lbSucursales, 0, 0)
        aminlb = False

    End Sub

    Private Sub frmDashObjetivosCobranza_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Integer division; Panel2 takes the remainder, so a 1001-pixel client splits into 500 and
        ' 501 with no gap.
        Panel1.Width = Me.ClientSize.Width \ 2
        Panel1.Height = Me.ClientSize.Height
        Panel2.Left = Panel1.Right

        Panel2.Width = Me.ClientSize.Width - Panel1.Width
        Panel2.Height = Me.ClientSize.Height
        pnlDivPV.Width = Panel1.Width
    End Sub

    Private Sub DpFechaIni_ValueChanged(sender As Object, e As EventArgs) Handles DpFechaIni.ValueChanged
        CambiaTitulo()
    End Sub
    Sub CambiaTitulo()
        ' Both date pickers call this, so the title follows either end of the range.
        lblTitulo.Text = "Objetivos Cobranza del " & Pub_Muestra_Fecha(DpFechaIni.Value, 0) & "  al  " & Pub_Muestra_Fecha(DpFechaFin.Value, 0)
    End Sub

    Private Sub DpFechaFin_ValueChanged(sender As Object, e As EventArgs) Handles DpFechaFin.ValueChanged
        CambiaTitulo()
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click

    End Sub

    ''' <summary>Appends one row per selected item to dt (column "valor"; cut to nLen characters when
    ''' nLen is over 0, left unset when opt is not 0). False when nothing is selected.</summary>
    Private Function ValoresSelecciones(dt As DataTable, lista As ListBox, opt As Integer, Optional nLen As Integer = 0) As Boolean
        Dim HayAlgunoSeleccionado As Boolean = False
        For Each item As String In lista.SelectedItems
            RowTemDetalle = dt.NewRow
            If opt = 0 Then RowTemDetalle("valor") = If(nLen > 0, Mid(item, 1, nLen), item)
            dt.Rows.Add(RowTemDetalle)
            HayAlgunoSeleccionado = True
        Next
        Return HayAlgunoSeleccionado
    End Function
End Class
