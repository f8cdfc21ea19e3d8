' Sets how the form's two grids look. Grid gets an alignment for each named column, and three
' service columns are shown only when the company type is T03. GridArti gets a light cyan
' background on five invoicing-code columns. Every column name must already exist in its grid:
' Columns(name) returns Nothing for an unknown name, and setting a property on it then throws.
Partial Public Class frmRemisionesInterCias
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses in the partial class can attach to the button's
    ''' events.
    ''' </summary>
    Private WithEvents BtnGeneraFactura As System.Windows.Forms.Button

    ''' <summary>
    ''' Columns are only ever made visible here, never hidden, so for other company types those
    ''' three columns keep their designer visibility.
    ''' </summary>
    Private Sub FormateaGrid()

        'hojas de servicio
        If Glb_CveTipoEmpresa = "T03" Then
            Grid.Columns("ColTipoServicio").Visible = True
            Grid.Columns("ColServicio").Visible = True
            Grid.Columns("ColReferencia").Visible = True
        End If

        ' Identifier-style columns go left, dates, counts and status codes go center, and money
        ' amounts go right so their digits line up.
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


        'Facturacion
        GridArti.Columns("Colc_ClaveUnidad").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_ClaveProdServ").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_Impuesto").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_TipoFactor").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_Tasa").DefaultCellStyle.BackColor = Color.LightCyan

        Grid.Columns("Col_SAT_Estado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColTipoCanc").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' The font is set on the grid-wide default style, so it reaches any cell whose column
        ' style leaves Font unset. The 8.25! literal is a Single.
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25!, FontStyle.Regular)


    End Sub

End Class
