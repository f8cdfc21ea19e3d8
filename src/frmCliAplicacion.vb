' Lets the user spread the open balance of one customer movement over that customer's pending
' documents, then hands the allocation to a save routine. On load the grid is styled, the backing
' table is built, the movement header is read and its balance shown with the sign flipped, and
' RellenaGrid loads the pending documents into dtDoctos, which is the grid's data source. Clicks
' on the Aplicar or PorAplicar cells go through Aplica, which moves amounts between
' TxtSaldoDisponible and each row's SaldoDocto. The pnlAplicar panel asks for a specific amount,
' and accept and cancel are ignored while it is open. Accept passes dtDoctos to one of three save
' routines, chosen by txtOpcion ("CAPTURA" or not) and ModoBypassCierre.
Imports System.Data.SqlClient

Public Class frmCliAplicacion

#Region "Variables y Formateos"

    ''' <summary>
    ''' RellenaGrid resets both fields and refills them: SaldoVencido holds the balance of the
    ''' latest row with a positive DiasVence, and TotSaldoVencido sums those balances.
    ''' </summary>
    Private SaldoVencido As Decimal
    Private TotSaldoVencido As Decimal
    ''' <summary>
    ''' Grid_RowsAdded sets this for each row it colours.
    ''' </summary>
    Private DiasVencido As Decimal
    ''' <summary>
    ''' Row index for the walk in AplicaSaldoAntiguo.
    ''' </summary>
    Private Contador As Integer
    Private TotAplicar As Decimal
    Private Aplicar As Decimal
    Private SaldoDocGrid As Decimal
    Private MovtoGrid As String
    Private TipoDoctoGrid As String
    Private SaldoMovimiento As Decimal
    Private SaldoDisponibleParaAplicar As Decimal
    Private SaldoAuxDesfase As Decimal
    Private SaldoAjuste As Decimal
    Private Transa As SqlTransaction

    ''' <summary>
    ''' Aplica indexes this table with a grid row index, so grid rows and table rows must stay in
    ''' the same order.
    ''' </summary>
    Private dtDoctos As New DataTable("Doctos")
    Private RowTemP As DataRow

    ' Modo ByPass Cierre
    Public ModoBypassCierre As Boolean = False
    Public FechaBypassCierre As Date

    ' Indicador de aplicación exitosa
    Public AplicacionExitosa As Boolean = False

    ''' <summary>
    ''' Column names here are the grid's designer names ("Col..."), not the table's column names.
    ''' </summary>
    Private Sub FormateaGrid()

        Grid.Columns("ColFechaVence").DefaultCellStyle.BackColor = Color.LightGray
        Grid.Columns("ColDiasVencidos").DefaultCellStyle.BackColor = Color.LightCyan
        Grid.Columns("ColCveDocumento").DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        Grid.Columns("ColPorAplicar").DefaultCellStyle.BackColor = Color.Yellow

        Grid.Columns("ColFecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColEntregado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColDiasVencidos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFechaVence").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColTipoDocto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColCveDocumento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColCveDocto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Grid.Columns("ColSaldoDocto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColImporte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColPorAplicar").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

    End Sub
    ''' <summary>
    ''' Columns are the fields that RellenaGrid fills and Aplica edits. Aplicar is a 0/1 flag that
    ''' marks an applied row, and PorAplicar holds the amount applied to that row.
    ''' </summary>
    Sub CrearDtable()

        dtDoctos.Clear()
        ' The new table replaces the one declared with the name "Doctos" and has no table name.
        dtDoctos = New DataTable
        dtDoctos.Columns.Add("Aplicar", GetType(Integer))
        dtDoctos.Columns.Add("Fecha", GetType(Date))
        dtDoctos.Columns.Add("FechaVence", GetType(Date))
        dtDoctos.Columns.Add("DiasVence", GetType(Integer))
        dtDoctos.Columns.Add("Cve_documento", GetType(String))
        dtDoctos.Columns.Add("PorAplicar", GetType(Double))
        dtDoctos.Columns.Add("SaldoDocto", GetType(Double))
        dtDoctos.Columns.Add("Importe", GetType(Double))
        dtDoctos.Columns.Add("Concepto", GetType(String))
        dtDoctos.Columns.Add("UUID", GetType(String))
        dtDoctos.Columns.Add("TipoDocto", GetType(String))
        dtDoctos.Columns.Add("Folio", GetType(Double))
        dtDoctos.Columns.Add("CveDocto", GetType(String))
        dtDoctos.Columns.Add("Entregado", GetType(String))
        dtDoctos.Columns.Add("Fum", GetType(Date))
        dtDoctos.Columns.Add("Id_Usuario", GetType(String))

    End Sub
    ''' <summary>
    ''' Returns True when the movement exists for that customer, after the grid has been filled.
    ''' When the movement has no usable balance, the apply buttons are disabled afterwards but the
    ''' result stays True.
    ''' </summary>
    Function TraerDatosDocumento() As Boolean
        On Error GoTo L0

        Dim SQL As String = ""
        Dim Cmd As SqlClient.SqlCommand
        Dim RsLoc As SqlClient.SqlDataReader

        TraerDatosDocumento = False

        Me.Cursor = Cursors.WaitCursor

        SQL = ""
        SQL = SQL & " Select C.Nombre,"
        SQL = SQL & " Cve_Documento,  "
        ' Days from today until FechaVence. For example, a document due in 5 days gives 5 and one
        ' 3 days overdue gives -3.
        SQL = SQL & " coalesce(DateDiff( Day,  GetDate (), FechaVence),GetDate()) As DiasVence, "
        SQL = SQL & " Cta.numero as Folio,            "
        SQL = SQL & " Cta.Id_Cliente, "
        SQL = SQL & " Fecha,FechaPoliza, "
        SQL = SQL & " Coalesce(FechaVence,getdate()) as FechaVence,       "
        SQL = SQL & " tipodoc,        "
        SQL = SQL & " Coalesce(Cta.Referencia,'') as Referencia,   "
        SQL = SQL & " Concepto,         "
        SQL = SQL & " Importe,          "
        SQL = SQL & " Cargo,            "
        SQL = SQL & " Abono,            "
        SQL = SQL & " cvedocto,        "
        SQL = SQL & " SaldoDocto,       "
        SQL = SQL & " Cta.sEstatus,      "
        SQL = SQL & " Cta.Fum,          "
        SQL = SQL & " Cta.id_Usuario    "
        SQL = SQL & " From CLI_EdoCta Cta "
        SQL = SQL & " Inner Join Clientes C on "
        SQL = SQL & " C.Id_Cliente   = Cta.Id_Cliente       "
        ' The movement key and customer filters are part of the inner join condition, so they
        ' restrict the rows just as a WHERE clause would.
        SQL = SQL & " And Cta.Cve_Documento = @CveDocumento "
        SQL = SQL & " And Cta.Id_Cliente       = @IdCliente       "

        Cmd = New SqlCommand(SQL, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@CveDocumento", Trim(TxtCveMovimiento.Text))
        Cmd.Parameters.AddWithValue("@IdCliente", Trim(txtCliente.Text))
        RsLoc = Cmd.ExecuteReader

        If RsLoc.HasRows Then

            RsLoc.Read()

            txtNombreCliente.Text = Trim(RsLoc!Nombre)
            TxtConcepto.Text = Trim(RsLoc!Concepto)
            ' The stored balance has its sign flipped. For example, -1500.5 becomes 1500.5.
            ' TxtSaldoMovto and TxtSaldoDoctoOriginal keep this starting figure, while
            ' TxtSaldoDisponible is the running amount that Aplica lowers and raises.
            TxtSaldoMovto.Text = FormatNumber(RsLoc!SaldoDocto, 4) * -1
            TxtSaldoDoctoOriginal.Text = FormatNumber(RsLoc!SaldoDocto, 4) * -1
            TxtSaldoDisponible.Text = FormatNumber(RsLoc!SaldoDocto, 4) * -1

            ' The header reader is closed before RellenaGrid opens its own reader.
            RsLoc.Close() : RsLoc = Nothing

            RellenaGrid()

            Me.Cursor = Cursors.Default
            TraerDatosDocumento = True

        Else
            RsLoc.Close() : RsLoc = Nothing
            Me.Cursor = Cursors.Default
            TraerDatosDocumento = False

            MsgBox("El Movimiento : (" & Trim(TxtCveMovimiento.Text) & ") no existe en la base de datos.", vbCritical, "Movimiento no Existe (" & Trim(TxtCveMovimiento.Text) & ")")

        End If

        ' This check also runs after the not-found branch, using whatever TxtSaldoMovto already
        ' holds. A zero or negative balance disables both apply buttons.
        If TxtSaldoMovto.Text <= 0 Then
            CmdAceptar.Enabled = False
            BtnAplicarAmtiguos.Enabled = False
            MsgBox("El Movimiento no tiene Saldo Disponible para ser aplciado ", vbExclamation, "Movimiento Sin Saldo")
            Exit Function
        Else
            CmdAceptar.Enabled = True
            BtnAplicarAmtiguos.Enabled = True
        End If

        Exit Function

L0:
        ' On any error the reader is released and the function returns False.
        If RsLoc IsNot Nothing AndAlso Not RsLoc.IsClosed Then RsLoc.Close()
        RsLoc = Nothing
        Me.Cursor = Cursors.Default
        TraerDatosDocumento = False
        MsgBox(Err.Description, vbOKOnly, "Error ( TraerDatosDocumento )")

    End Function

    ''' <summary>
    ''' Capture mode passes option 0 to the listing procedure and any other mode passes 1. Every row
    ''' starts unapplied, with Aplicar 0 and PorAplicar 0.00.
    ''' </summary>
    Private Sub RellenaGrid()
        On Error GoTo L0

        Dim rsLoc As SqlClient.SqlDataReader

        Dim lDiasVence As Long
        Dim iOpcion As Integer

        If Trim(txtOpcion.Text.ToUpper) = "CAPTURA" Then
            iOpcion = 0
        Else
            iOpcion = 1
        End If

        dtDoctos.Rows.Clear()
        rsLoc = CLI_SP_Listar_Facturas_AplicarPago(txtSucursal.Text.Trim, txtCliente.Text.Trim, TxtCveMovimiento.Text.Trim, iOpcion)
        Me.Cursor = Cursors.WaitCursor

        lDiasVence = 0
        SaldoVencido = 0
        TotSaldoVencido = 0

        If rsLoc.HasRows Then
            Do While rsLoc.Read

                lDiasVence = 0
                ' Only positive day counts are kept. For example, rows with 10, 0 and -4 days are
                ' stored as 10, 0 and 0, and only the first row adds to TotSaldoVencido.
                If rsLoc!DiasVence > 0 Then
                    SaldoVencido = rsLoc!SaldoDocto
                    TotSaldoVencido = TotSaldoVencido + SaldoVencido
                    lDiasVence = rsLoc!DiasVence
                End If

                RowTemP = dtDoctos.NewRow
                RowTemP("Aplicar") = 0
                RowTemP("Fecha") = CDate(rsLoc!Fecha)
                RowTemP("FechaVence") = CDate(rsLoc!FechaVence)
                RowTemP("DiasVence") = lDiasVence
                RowTemP("Cve_documento") = Trim(rsLoc!Cve_documento)
                RowTemP("PorAplicar") = "0.00"
                RowTemP("SaldoDocto") = FormatNumber(rsLoc!SaldoDocto, 2)
                RowTemP("Importe") = FormatNumber(rsLoc!Total, 2)

                RowTemP("Concepto") = Trim(rsLoc!Concepto)
                RowTemP("UUID") = Trim(rsLoc!UUID)
                RowTemP("TipoDocto") = Trim(rsLoc!TipoDocto)
                RowTemP("Folio") = Trim(rsLoc!Folio)
                RowTemP("CveDocto") = Trim(rsLoc!CveDocto)
                RowTemP("Entregado") = Trim(rsLoc!Entregado)
                RowTemP("Fum") = CDate(rsLoc!Fum)
                RowTemP("Id_Usuario") = Trim(rsLoc!Id_Usuario)

                dtDoctos.Rows.Add(RowTemP)

            Loop
            Me.Cursor = Cursors.Default
        Else
            ' With no pending documents the form is closed, but execution continues and still
            ' closes the reader and binds the grid.
            MsgBox("No se encontraron Documentos pendientes del cliente  " & Chr(13) &
               "(" & Trim(txtCliente.Text) & ") (" & Trim(txtNombreCliente.Text) & Chr(13) &
               "Para aplicar el saldo del movimiento a los documentos pendientes.", vbExclamation, "Cliente (" & Trim(txtCliente.Text) & ")")
            Me.Close()
        End If
        rsLoc.Close()

        ' Binding after the loop shows every row at once. Binding also raises Grid_RowsAdded,
        ' which does the row colouring.
        Grid.DataSource = dtDoctos
        Me.Cursor = Cursors.Default

        Exit Sub
L0:
        Me.Cursor = Cursors.Default
        If rsLoc IsNot Nothing AndAlso Not rsLoc.IsClosed Then rsLoc.Close()
        rsLoc = Nothing
        MsgBox(Err.Description, vbOKOnly, "Error ( RellenaGrid )")

    End Sub

#End Region

#Region "Acciones"

    ''' <summary>
    ''' The order matters: columns are styled first, the table is created next, and the data is
    ''' loaded last. Capture mode uses a gray scheme and hides BtnAplicarAmtiguos, while any other
    ''' mode uses green and shows it.
    ''' </summary>
    Private Sub frmCliAplicacion_Load(sender As Object, e As EventArgs) Handles Me.Load

        FormateaGrid()
        CrearDtable()

        If TraerDatosDocumento() Then
            Grid.Focus()
        End If

        If Trim(txtOpcion.Text.ToUpper) = "CAPTURA" Then

            FrameEncabezado.BackColor = Color.DarkGray
            FrameEncabezado.ForeColor = Color.White

            FrameAcciones.BackColor = Color.DarkGray
            FrameAcciones.ForeColor = Color.White

            BtnAplicarAmtiguos.Visible = False

        Else

            FrameEncabezado.BackColor = Color.LightGreen
            FrameEncabezado.ForeColor = Color.Black

            FrameAcciones.BackColor = Color.LightGreen
            FrameAcciones.ForeColor = Color.Black

            BtnAplicarAmtiguos.Visible = True

        End If

    End Sub

    ''' <summary>
    ''' The grid takes the height left between the two frames, minus a 40-pixel margin. Errors
    ''' raised during resizing are ignored.
    ''' </summary>
    Private Sub frmCliAplicacion_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        On Error Resume Next

        Grid.Height = Me.Height - FrameAcciones.Height - FrameEncabezado.Height - 40

    End Sub

    ''' <summary>
    ''' In capture mode the bypass routine also receives FechaBypassCierre. In both modes the form
    ''' stays open when the save routine returns False, so the user can retry.
    ''' </summary>
    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click

        If Not pnlAplicar.Visible Then

            If Trim(txtOpcion.Text.ToUpper) = "CAPTURA" Then
                ' ── Aplicación de saldos en la captura ──
                Dim bAplicacionOK As Boolean
                If ModoBypassCierre Then
                    bAplicacionOK = Sp_AplicarTesoCaptura_BYPASS(dtDoctos, TxtCveMovimiento.Text.Trim, FechaBypassCierre)
                Else
                    bAplicacionOK = Sp_AplicarTesoCaptura(dtDoctos, TxtCveMovimiento.Text.Trim)
                End If
                ModoBypassCierre = False ' Reset flag
                If bAplicacionOK Then
                    AplicacionExitosa = True
                    Me.Close()
                End If
            Else
                ' ── Aplicación de saldos en tesorería. ──
                If Sp_AplicarTeso(dtDoctos, TxtCveMovimiento.Text.Trim) Then
                    MsgBox("La aplicacion de saldos a sido aplicada satisfactoriamente ", MsgBoxStyle.Information, "Actualizacion de Cotizacion")
                    frmHistorialCliente.RellenaGrid()
                    Me.Close()
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Clears the rows but keeps the table's columns, so the grid stays bound to the same
    ''' structure.
    ''' </summary>
    Private Sub Reset()

        dtDoctos.Rows.Clear()
        Grid.DataSource = dtDoctos

        txtCliente.Text = ""
        txtNombreCliente.Text = ""
        TxtCveMovimiento.Text = ""
        txtUUID.Text = ""
        TxtConcepto.Text = ""
        TxtSaldoDisponible.Text = "0"
        TxtSaldoMovto.Text = "0"

    End Sub
    Private Sub CmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click
        If Not pnlAplicar.Visible Then
            Reset()
            Me.Close()
        End If
    End Sub

    Private Sub BtnVerDocumento_Click(sender As Object, e As EventArgs) Handles BtnAplicarAmtiguos.Click

    End Sub
    ''' <summary>
    ''' Walks the grid rows in order. A row whose balance is below what remains gets its whole
    ''' balance, and the first row that is not below gets the remainder. For example, with 1000
    ''' available and balances of 300, 500 and 400, the rows get 300, 500 and 200, and any later
    ''' rows get 0.00. Only the PorAplicar cells are written: Aplicar flags, SaldoDocto and
    ''' TxtSaldoDisponible are left as they are. The Aplicar field sums only the whole-row amounts,
    ''' which is 800 in the example.
    ''' </summary>
    Private Sub AplicaSaldoAntiguo()

        Contador = 0

        Dim DisponibleOrigen As Decimal

        DisponibleOrigen = TxtSaldoMovto.Text
        SaldoDocGrid = 0
        Aplicar = 0

        Do While Contador <= Grid.Rows.Count - 1

            SaldoDocGrid = Grid.Rows(Contador).Cells("ColSaldoDocto").Value

            If SaldoDocGrid < DisponibleOrigen Then
                Grid.Rows(Contador).Cells("ColPorAplicar").Value = FormatNumber(SaldoDocGrid, 2)
                Aplicar = Aplicar + SaldoDocGrid
                DisponibleOrigen = DisponibleOrigen - SaldoDocGrid
            Else
                Grid.Rows(Contador).Cells("ColPorAplicar").Value = FormatNumber(DisponibleOrigen, 2)
                DisponibleOrigen = 0
            End If

            Contador += 1

        Loop

    End Sub
    ''' <summary>
    ''' A row's balance cell turns pink when its balance is positive and its day count is not zero.
    ''' Rows loaded by RellenaGrid carry 0 or a positive count.
    ''' </summary>
    Private Sub Grid_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles Grid.RowsAdded

        Dim SaldoDoc As Double

        ' A bound grid can add several rows in one event; each of them is checked.
        For iRow As Integer = e.RowIndex To e.RowIndex + e.RowCount - 1
        SaldoDoc = Grid.Rows(iRow).Cells("ColSaldoDocto").Value

        DiasVencido = Grid.Rows(iRow).Cells("ColDiasVencidos").Value

        If SaldoDoc > 0 Then
            If DiasVencido > 0 Then
                Grid.Rows(iRow).Cells("ColSaldoDocto").Style.BackColor = Color.LightPink
            End If

            If DiasVencido < 0 Then
                Grid.Rows(iRow).Cells("ColSaldoDocto").Style.BackColor = Color.LightPink
            End If

        End If
        Next

    End Sub
    ''' <summary>
    ''' Only the Aplicar and PorAplicar columns respond, and invoices whose Entregado value is "NO"
    ''' are refused. A click on Aplicar toggles the row with an automatic amount. A click on
    ''' PorAplicar opens the amount panel for an unapplied row, or undoes an applied row.
    ''' </summary>
    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick

        On Error GoTo L0

        If pnlAplicar.Visible Then
            Exit Sub
        End If

        Dim r As Integer
        Dim Movimiento As String

        r = e.RowIndex
        If r < 0 Then
            Exit Sub
        End If

        If UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) <> "COLAPLICAR" And
            UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) <> "COLPORAPLICAR" Then
            Exit Sub
        End If

        Movimiento = Grid.Rows(r).Cells("ColCveDocumento").Value

        If UCase(Grid.Rows(r).Cells("ColEntregado").Value).trim = "NO" Then
            MsgBox("No es posible aplicar un abono a una Factura que no ha sido entregada, favor de revisar con el Depto. Logistica", vbExclamation, "No es posible Aplicar el Pago")
            Exit Sub
        End If

        If UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) = "COLAPLICAR" Then
            Aplica(r, 0) ' Se aplica con 0 que es que no se ha especificado una cantidad y el sistema asigna un saldo automaticamente
        Else

            If UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) <> "COLPORAPLICAR" Then
                Exit Sub
            End If

            If CInt(Grid.Rows(r).Cells("ColAplicar").Value) = 0 Then
                ' The row index is kept in txtRow so that cmdApicaC_Click can pass it to Aplica.
                txtRow.Text = r
                txtSaldoAplicar.Text = 0
                pnlAplicar.Visible = True
                txtSaldoAplicar.Focus()
            Else
                Aplica(r, 0)
            End If

        End If

        Exit Sub
L0:
        MsgBox(Err.Description, vbCritical, "Error " & Err.Number.ToString)

    End Sub
    ''' <summary>
    ''' Toggles one row according to its Aplicar flag. When applying with an amount above zero, the
    ''' amount used is the smaller of that amount and the row balance; with zero it is the smaller
    ''' of the available amount and the row balance. For example, with 1000 available and a balance
    ''' of 1200, applying with 0 moves 1000, which leaves a balance of 200 and nothing available.
    ''' Applying with 500 instead leaves 700 and 500. Undoing adds the row's PorAplicar back to both
    ''' figures.
    ''' </summary>
    Public Sub Aplica(ByVal iRow As Integer, ByVal SaldoPorAplicarEspecificado As Double)

        Dim ImporteAplicar As Double = 0
        Dim Pago As Double = 0
        Dim SaldoDocto As Double = 0

        Dim Valor As Integer = Grid.Rows(iRow).Cells("ColAplicar").Value
        Pago = TxtSaldoDisponible.Text
        SaldoDocto = Grid.Rows(iRow).Cells("ColSaldoDocto").Value

        ' Rows with a zero or negative balance are left untouched, both for applying and for
        ' undoing.
        If SaldoDocto <= 0 Then
            Exit Sub
        End If

        If Valor = 0 Then
            ' The requested amount is written to the cell before the checks that follow. If there
            ' is nothing available, or the request exceeds what is available, the row keeps that
            ' amount with Aplicar still 0.
            Grid.Rows(iRow).Cells("ColPorAplicar").Value = SaldoPorAplicarEspecificado
            If TxtSaldoDisponible.Text <= 0 Or SaldoPorAplicarEspecificado > Pago Then
                Exit Sub
            End If

            If SaldoPorAplicarEspecificado > 0 Then
                If SaldoPorAplicarEspecificado >= SaldoDocto Then
                    ImporteAplicar = SaldoDocto
                Else
                    ImporteAplicar = SaldoPorAplicarEspecificado
                End If
            Else
                If Pago >= SaldoDocto Then
                    ImporteAplicar = SaldoDocto
                Else
                    ImporteAplicar = Pago
                End If
            End If

            Pago = Pago - ImporteAplicar
            SaldoDocto = SaldoDocto - ImporteAplicar

            dtDoctos.Rows(iRow)("PorAplicar") = FormatNumber(ImporteAplicar, 2)

            dtDoctos.Rows(iRow)("Aplicar") = 1

        Else

            ImporteAplicar = Grid.Rows(iRow).Cells("ColPorAplicar").Value
            Pago = Pago + ImporteAplicar
            SaldoDocto = SaldoDocto + ImporteAplicar

            dtDoctos.Rows(iRow)("PorAplicar") = FormatNumber(0, 2)

            dtDoctos.Rows(iRow)("Aplicar") = 0

        End If
        ' The new balance is written to the table, the grid is redrawn, and the running available
        ' amount is updated last.
        dtDoctos.Rows(iRow)("SaldoDocto") = FormatNumber(SaldoDocto, 2)

        Grid.Refresh()
        TxtSaldoDisponible.Text = Pago

    End Sub

    Private Sub cmdApicaC_Click(sender As Object, e As EventArgs) Handles cmdApicaC.Click
        'ModificaABONO
        If Len(Trim(txtSaldoAplicar.Text)) <= 0 OrElse Not IsNumeric(txtSaldoAplicar.Text) OrElse CDbl(txtSaldoAplicar.Text) <= 0 Then
            MsgBox("Debes especificar la cantidad a Aplicar ", vbInformation, "Saldo a Aplicar")
            Exit Sub
        End If
        Aplica(CInt(txtRow.Text), CDbl(txtSaldoAplicar.Text))
        txtSaldoAplicar.Text = 0
        pnlAplicar.Visible = False

    End Sub

    Private Sub cmdCancelaC_Click(sender As Object, e As EventArgs) Handles cmdCancelaC.Click
        ' Hides the panel and leaves the row's PorAplicar and Aplicar values unchanged.
        pnlAplicar.Visible = False

    End Sub

#End Region

End Class
