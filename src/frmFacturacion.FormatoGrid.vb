' Sets how the invoicing form's two grids look. It shows three service-related columns only for
' one company type, centers key, date and status columns, and right-aligns the money and quantity
' columns. It also tints the article grid's tax-catalog key columns light cyan and gives the main
' grid one font. Every column is looked up by its name, so a renamed or missing column fails at
' run time when the lookup returns nothing.
#Region "Imports"
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Xml.Serialization
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports System.Security.Cryptography
Imports System.Drawing.Imaging
Imports System.Dynamic

#End Region

Partial Public Class frmFacturacion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses in the form can bind to this label's events.
    ''' </summary>
    Public WithEvents Transito As Label

#Region "Formatear Grid"
    Private Sub FormateaGrid()
        ' This only sets these columns to visible and never hides them, so for any other company
        ' type they keep whatever visibility the designer gave them.
        If Glb_CveTipoEmpresa = "T03" Then
            Grid.Columns("ColTipoServicio").Visible = True
            Grid.Columns("ColServicio").Visible = True
            Grid.Columns("ColReferencia").Visible = True
        End If

        Grid.Columns("ColVenta").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColCliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColRenglones").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("Col_solAut").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColEntrega").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' The subtotal, discount, quantity, amount and tax columns are right-aligned so their
        ' digits line up by place value.
        Grid.Columns("ColSubtotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColDescuento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColPedida").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColImporte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColImpIva").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColTipoDocto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColEstatus").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("Col_SAT_Estado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Tinting these catalog columns sets them apart from the other article columns.
        GridArti.Columns("Colc_ClaveUnidad").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_ClaveProdServ").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_Impuesto").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_TipoFactor").DefaultCellStyle.BackColor = Color.LightCyan
        GridArti.Columns("Colc_Tasa").DefaultCellStyle.BackColor = Color.LightCyan

        Grid.Columns("Col_SAT_Estado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter 'Estado SAT
        Grid.Columns("ColTipoCanc").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' The cell font is 8.25-point regular Arial. It applies to every cell of the main grid
        ' that has no font of its own in a column or row style.
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25!, FontStyle.Regular)

    End Sub

#End Region

End Class
