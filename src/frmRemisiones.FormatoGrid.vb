' Lays out the remisiones grid (Grid) and its detail grid (GridArti) when FormateaGrid runs, by
' name-indexed column lookups: it shows three extra columns for one company type, centers or
' right-aligns cell text per column, tints the detail grid's tax columns and sets the grid font.
Imports Newtonsoft.Json
Imports System.Data.SqlClient
Imports iTextSharp.text.pdf.qrcode

Partial Public Class frmRemisiones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so its events can be handled through Handles clauses.
    ''' </summary>
    Public WithEvents Transito As Label
    Private WithEvents BtnGeneraFactura As System.Windows.Forms.Button

    ''' <summary>
    ''' Every column name here must exist in its grid, since a name lookup that finds no column
    ''' yields Nothing and setting a property on it then throws.
    ''' </summary>
    Private Sub FormateaGrid()
        ' Only company type "T03" gets these columns shown; for any other type their visibility is
        ' not changed here.
        If NetVariables.Glb_CveTipoEmpresa = "T03" Then
            Grid.Columns("ColTipoServicio").Visible = True
            Grid.Columns("ColServicio").Visible = True
            Grid.Columns("ColReferencia").Visible = True
        End If

        ' Identifier, date, count and status columns are centered.
        Grid.Columns("ColVenta").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColCliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColRenglones").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("Col_solAut").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColEntrega").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Money and quantity columns are right-aligned so their digits line up.
        Grid.Columns("ColSubtotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColDescuento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColPedida").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColImporte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColImpIva").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Grid.Columns("ColTipoDocto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColEstatus").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("Col_SAT_Estado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Grid.Columns("ColFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        'grid detalle
        GridArti.Columns("Colc_ClaveUnidad").DefaultCellStyle.BackColor = Color.LightCyan
        ' Together with the neighbouring Colc_ lines, gives five columns of the detail grid a
        ' light cyan background so they stand out.
        GridArti.Columns("Colc_ClaveProdServ").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_Impuesto").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_TipoFactor").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_Tasa").DefaultCellStyle.BackColor = Color.LightCyan

        Grid.Columns("Col_SAT_Estado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColTipoCanc").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' The column styles above set no font, so every Grid cell inherits this one.
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

    End Sub

End Class
