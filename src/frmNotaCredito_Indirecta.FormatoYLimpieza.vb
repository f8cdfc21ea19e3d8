' Prepares the credit-note form's display and returns it to a blank state for a new entry.
' FormateaGrid sets alignment and font on the document grid, and Reset clears client, address,
' invoice and balance fields, empties the cached data tables, zeroes the client-related flags and
' restores default CFDI selections.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing
Imports System.Security.Cryptography
Partial Public Class frmNotaCredito_Indirecta
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These labels are declared WithEvents so that event handlers elsewhere in the partial class
    ''' can attach to them with Handles clauses.
    ''' </summary>
    Public WithEvents Label28 As Label
    Public WithEvents Label72 As Label
    Public WithEvents Label71 As Label
    Public WithEvents Label16 As Label
    Public WithEvents Label42 As Label
    Public WithEvents Label17 As Label
    Public WithEvents lblTipoDocto As Label
    Public WithEvents Label78 As Label
    Public WithEvents Label67 As Label
    Public WithEvents Label68 As Label
    Public WithEvents Label69 As Label
    Public WithEvents Label15 As Label

    ''' <summary>
    ''' Looks up columns by their designer names, so each name here must match an existing grid
    ''' column. Text and date columns are centred, and money columns are right-aligned so that their
    ''' decimals line up.
    ''' </summary>
    Private Sub FormateaGrid()

        Grid.Columns("ColCliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColSubtotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColSaldo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColTotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColImpIva").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Column lookup by name is case-sensitive under Mono: the name is spelled as in the designer.
        Grid.Columns("ColEstatus").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Sets the grid-wide default font; a column inherits it unless its own style sets a font.
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25!, FontStyle.Regular)

    End Sub

    ''' <summary>
    ''' Clears the form for a new credit note without closing it.
    ''' </summary>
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
        ' Shows the exchange rate as 1, formatted as currency with two decimals in the current
        ' culture, to match the MXN currency selected below.
        txtTipoCambio.Text = FormatCurrency(1, 2)
        txtFolio.Text = ""
        txtSerie.Text = ""
        TxtSaldoActual.Text = FormatCurrency(0, 2)
        TxtSaldoNormal.Text = FormatCurrency(0, 2)
        TxtSaldoPorAplicar.Text = FormatCurrency(0, 2)
        TxtSaldoVencido.Text = FormatCurrency(0, 2)
        TxtCliente.Focus()
        gBoxDomicilio.Visible = False
        iOpGpoCredito = 0 'Bandera para saber si es un grupo de credito
        iPrecioxCliente = 0
        iPlazo = 0
        iOpcEx1 = 1

        ' Rows.Clear empties the rows but keeps each table's column schema, so the tables can be
        ' refilled for the next client.
        dtDatosCredido.Rows.Clear()
        dtDetallePedidoVta.Rows.Clear()
        dtDetallePedidoVtaTempo.Rows.Clear()

        txtImporte.Text = ""
        TxtImpIva.Text = ""
        txtTotal.Text = ""
        txtMovimiento.Text = ""

        'nuevos datos CFDI 4.0
        CboMoneda.SelectedValue = "MXN"
        CboMetodoPago.SelectedValue = "PUE"
        CboFormaPago.SelectedValue = "99"
        cboUsoCfdi.SelectedValue = "G02"

    End Sub

End Class
