' Right-aligns the numeric columns of three grids on the form and gives two supplier columns of
' the detail grid a shaded background and navy text, finding each column by its name string, so
' the grids must already hold those columns when FormateaGrid runs.
Partial Public Class frmPolizasRebates
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so methods of this class can handle these buttons' events through
    ''' Handles clauses.
    ''' </summary>
    Private WithEvents BtnGenerarNota As System.Windows.Forms.Button
    Private WithEvents Button1 As System.Windows.Forms.Button
    Private WithEvents BtnImportarXML As System.Windows.Forms.Button

    ''' <summary>
    ''' Only each named column's DefaultCellStyle is set, so the style covers every cell of that
    ''' column, including rows added later. If a name is absent, the Columns lookup returns Nothing
    ''' and the style access throws NullReferenceException.
    ''' </summary>
    Private Sub FormateaGrid()
        Me.dgvRebates.Columns("ColRImporte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dgvRebates.Columns("ColRIVA").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dgvRebates.Columns("ColRTotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' In the summary grid the quantity column is right-aligned as well as the money columns.
        Me.dgvResumenRebate.Columns("ColRRDescto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dgvResumenRebate.Columns("ColRRCantidad").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dgvResumenRebate.Columns("ColRRImporte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dgvResumenRebate.Columns("ColRRIVA").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dgvResumenRebate.Columns("ColRRTotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Me.dgvDetalleRebates.Columns("Cold_dscto_proveedor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dgvDetalleRebates.Columns("Cold_dscto_interno").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dgvDetalleRebates.Columns("Cold_facturado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dgvDetalleRebates.Columns("Cold_reclamado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dgvDetalleRebates.Columns("Cold_Importe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dgvDetalleRebates.Columns("Cold_IVA").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dgvDetalleRebates.Columns("Cold_Total").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' The shading sets apart the supplier article and supplier discount columns from the rest
        ' of the detail grid.
        Me.dgvDetalleRebates.Columns("Cold_articulo_proveedor").DefaultCellStyle.BackColor = Color.WhiteSmoke
        Me.dgvDetalleRebates.Columns("Cold_articulo_proveedor").DefaultCellStyle.ForeColor = Color.Navy
        Me.dgvDetalleRebates.Columns("Cold_dscto_proveedor").DefaultCellStyle.BackColor = Color.WhiteSmoke
        Me.dgvDetalleRebates.Columns("Cold_dscto_proveedor").DefaultCellStyle.ForeColor = Color.Navy
    End Sub

End Class
