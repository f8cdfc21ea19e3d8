' Applies display formatting to the form's two grids without loading any data. Grid gets
' per-column alignment, an Arial 8.25 regular font and, for company type T03, three extra visible
' columns. GridArti gets a light cyan background on five code and tax columns. Every column is
' looked up by name, so each name must exist in its grid, or setting its style fails.
Imports System.Web
Imports Newtonsoft.Json
Imports eNetPuppeteer.eNetPuppeteer
Imports System.Data.SqlClient

Partial Public Class frmFacturacionInterCias
    Inherits System.Windows.Forms.Form

    Private Sub FormateaGrid()
        ' Columns are only ever made visible here; for other company types the three columns keep
        ' whatever visibility they already had.
        If NetVariables.Glb_CveTipoEmpresa = "T03" Then
            Grid.Columns("ColTipoServicio").Visible = True
            Grid.Columns("ColServicio").Visible = True
            Grid.Columns("ColReferencia").Visible = True
        End If
        ' Text such as ColVenta sits left, while codes, dates and statuses are centred. Amounts
        ' and quantities are right-aligned so that figures line up.
        Grid.Columns("ColVenta").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Grid.Columns("ColCliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColRenglones").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("Col_solAut").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColEntrega").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColSubtotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColDescuento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColPedida").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColImporte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColImpIva").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColTipoDocto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColEstatus").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("Col_SAT_Estado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' The light cyan background sets apart the GridArti columns that hold unit,
        ' product/service, tax, factor type and rate values.
        GridArti.Columns("Colc_ClaveUnidad").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_ClaveProdServ").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_Impuesto").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_TipoFactor").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_Tasa").DefaultCellStyle.BackColor = Color.LightCyan
        Grid.Columns("Col_SAT_Estado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColTipoCanc").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' The font reaches each cell of Grid through its default style unless a column or cell
        ' style sets its own; GridArti's font is not changed here.
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25!, FontStyle.Regular)
    End Sub
End Class
