' Sets the look of Grid and returns the form to a blank starting state. FormateaGrid centers some
' named columns, right-aligns the others, then sets one font for all cells. Reset clears the text
' fields, writes zero amounts, empties the working tables and restores default selections in the
' combo boxes.
Imports Guifreaks.Navigation

Partial Public Class frmNotaCredDevEfec
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that handlers with a Handles clause on these labels attach when a
    ''' control is assigned.
    ''' </summary>
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label72 As System.Windows.Forms.Label
    Public WithEvents Label71 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label42 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents lblTipoDocto As System.Windows.Forms.Label
    Public WithEvents Label78 As System.Windows.Forms.Label
    Public WithEvents Label67 As System.Windows.Forms.Label
    Public WithEvents Label68 As System.Windows.Forms.Label
    Public WithEvents Label69 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label

    ''' <summary>
    ''' Each named column must already exist in Grid. A missing name makes the indexer return
    ''' Nothing, and the property access then fails.
    ''' </summary>
    Private Sub FormateaGrid()

        Grid.Columns("ColCliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColSubtotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColSaldo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColTotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColImpIva").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColEstatus").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Set on the grid's default style, so it applies to every cell that sets no font of its
        ' own.
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25F, FontStyle.Regular)

    End Sub

    Private Sub Reset()
        DpFecha.Value = Date.Today
        iCambiaCliente = 0
        TxtNombreCliente.Text = ""
        TxtConcepto.Text = ""
        TxtCliente.Text = ""
        TxtRfcCliente.Text = ""
        txtEstatusCliente.Text = ""
        txtObservaciones.Text = ""
        txtDirCli.Text = ""
        txtEntreCallesCli.Text = ""
        txtColoniaCli.Text = ""
        txtNumDirCli.Text = ""
        txtCPCli.Text = ""
        txtCiudadCli.Text = ""
        CmbEstadocli.Text = ""
        CboPaisCli.Text = ""
        txtSerieFactura.Text = ""
        txtFolioFactura.Text = ""
        txtUUIDFact.Text = ""
        txtCtaBancaria.Text = ""
        ' Starts at 1, formatted as currency with two decimals, while the balances below start at
        ' 0. The symbol follows the current culture.
        txtTipoCambio.Text = FormatCurrency(1, 2)
        txtFolio.Text = ""
        txtSerie.Text = ""

        TxtSaldoActual.Text = FormatCurrency(0, 2)
        TxtSaldoNormal.Text = FormatCurrency(0, 2)
        TxtSaldoPorAplicar.Text = FormatCurrency(0, 2)
        TxtSaldoVencido.Text = FormatCurrency(0, 2)

        TxtCliente.Focus()
        gBoxDomicilio.Visible = False
        iOpGpoCredito = 0
        iPrecioxCliente = 0
        iPlazo = 0
        ' Unlike the other counters reset here, this flag goes back to 1, not 0.
        iOpcEx1 = 1

        ' Rows.Clear removes the rows but keeps each table's columns, so later loads can add rows
        ' without rebuilding the schema.
        dtDatosCredido.Rows.Clear()

        dtDetallePedidoVta.Rows.Clear()
        dtDetallePedidoVtaTempo.Rows.Clear()

        ' FormatNumber gives these totals two decimals without a currency symbol, so 0 becomes
        ' "0.00".
        txtImporte.Text = FormatNumber(0, 2)
        TxtImpIva.Text = FormatNumber(0, 2)
        txtRetencion.Text = FormatNumber(0, 2)
        txtTotal.Text = FormatNumber(0, 2)


        txtMovimiento.Text = ""

        ' Selects the item whose value equals each code, so these combos must be bound with a
        ' value member that holds such codes.
        CboMoneda.SelectedValue = "MXN"
        CboMetodoPago.SelectedValue = "PUE"
        CboFormaPago.SelectedValue = "99"
        cboUsoCfdi.SelectedValue = "G02"

    End Sub

End Class
