' Backs the invoice, detail and export actions of the rebate form, working on form state such as
' NumeroContrato and EstatusRebate that AsignarDatosRebate loads from the selected rebate.
' AsignaFechasPeriodo reads the contract's start and end dates, and CalcularPeriodo turns them
' into yyyyMM entries in the two period combos. RellenarGridFacturas and ValidarFirmas then filter
' by the selected period. Exporta_a_Excel copies the summary and detail grids into a new workbook.
' ResetTABS shows one page of SSTAB by detaching the other pages and attaching the chosen one.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient


Partial Public Class frmAbcRebates
    Inherits System.Windows.Forms.Form

    'Periodo de Facturacion


    Private Sub btnFacturas_Click(sender As Object, e As EventArgs) Handles btnFacturas.Click
        ' AsignarDatosRebate must run before the status check, because that check reads
        ' EstatusRebate. AsignaFechasPeriodo runs before the grid load because it refills
        ' cmbperiodofactura and selects its first entry, so the first listing is filtered by the
        ' contract's first period.
        If dgvRebates.Rows.Count > 0 Then
            AsignarDatosRebate()
            If UCase(EstatusRebate) = "CAPTURA" Then
                MsgBox(" El Rebate no ha sido Autorizado ,no es posible revisar las facturas relacionadas", MsgBoxStyle.Information, "Informacion")
                Exit Sub
            End If
            AsignaFechasPeriodo()
            RellenarGridFacturas()
            ResetTABS(4)
            ' The branch combo is refilled after the grid is loaded, so the first load uses
            ' whatever text cmbSucursales held before.
            pubRellenarCboSucursales(cmbSucursales, True, Glb_TipoSucursales_Clientes)
        End If
    End Sub
    ''' <summary>
    ''' Lists the invoices claimed under the current rebate. The inner query groups claimed rows by
    ''' invoice, so an invoice claimed several times appears once. The left join adds its evidence
    ''' path: with no evidence the path is '' and the action is 'NO IMG'. An invoice with several
    ''' evidence rows appears once per row.
    ''' </summary>
    Sub RellenarGridFacturas()

        On Error GoTo Err_Lst

        Dim Sql As String

        ' Periodo is built as the four-digit year plus the zero-padded month. Month 3 becomes
        ' "03", which matches the yyyyMM entries CalcularPeriodo puts in the combo.
        Sql = " Select  z.*, " &
              " Coalesce(e.RutaArchivo,'') 'IMG', " &
              " (case when len(Coalesce(e.RutaArchivo,'')) <=0 then 'NO IMG' else 'VER IMG' end) AccionIMG " &
              " From ( " &
              " select F.movimiento'Factura',F.folio,F.fecha,F.id_sucursal,F.id_cliente,F.nomfac, " &
              " convert(nvarchar(4),year(F.fecha)) +   REPLICATE('0',2- len(convert(nvarchar(2),MONTH(F.fecha))) )  +convert(nvarchar(2),MONTH(F.fecha)) Periodo  " &
              " From rbt.RbtRebateReclamado R  " &
              " Join facturas F on R.Factura=F.movimiento  " &
              " Where len(rtrim(R.NumeroContrato))>0 "

        If Len(Trim(NumeroContrato)) > 0 Then
            Sql = Sql & " and R.NumeroContrato = @NumeroContrato "
        End If
        If Len(Trim(cmbperiodofactura.Text)) > 0 Then
            Sql = Sql & " and R.Periodo = @Periodo "
        End If
        ' "TODAS" or an empty branch means no branch filter.
        If cmbSucursales.Text <> "TODAS" And Trim(cmbSucursales.Text) <> "" Then
            Sql = Sql & " And F.id_sucursal = @Sucursal "
        End If
        ' This filter tests R.FacturaFirmada on the claim row, not the Facturas_Evidencias join
        ' that drives the IMG columns.
        If chkSinImagen.Checked Then
            Sql = Sql & " and R.FacturaFirmada is null "
        End If
        Sql = Sql & " group by F.movimiento , F.folio, F.fecha, F.id_sucursal, F.id_cliente, F.nomfac "
        Sql = Sql & " )Z Left Join Facturas_Evidencias e on Z.Factura = e.Movimiento  "
        Sql = Sql & " order by  id_sucursal, fecha, folio "

        Dim Cmd As SqlCommand = New SqlCommand(Sql, Glb_cnnServer)
        If Len(Trim(NumeroContrato)) > 0 Then Cmd.Parameters.AddWithValue("@NumeroContrato", NumeroContrato)
        If Len(Trim(cmbperiodofactura.Text)) > 0 Then Cmd.Parameters.AddWithValue("@Periodo", cmbperiodofactura.Text)
        If cmbSucursales.Text <> "TODAS" And Trim(cmbSucursales.Text) <> "" Then Cmd.Parameters.AddWithValue("@Sucursal", cmbSucursales.Text)
        ' The reader holds the shared connection Glb_cnnServer open. It is closed on both the
        ' normal and the error path so later commands on that connection can run.
        Dim Leer As SqlDataReader = Cmd.ExecuteReader()
        Me.Cursor = Cursors.WaitCursor

        dgvFacturasFirmadas.Rows.Clear()

        If Leer.HasRows = True Then
            While Leer.Read()
                ' The values must follow the column order of dgvFacturasFirmadas: the date is
                ' shown as dd/MM/yyyy, the image path and action label come next, then the fixed
                ' "Subir Factura" text and the period.
                dgvFacturasFirmadas.Rows.Add(Leer.Item("Factura"), Leer.Item("folio"), Format(Leer.Item("fecha"), "dd/MM/yyyy"), Leer.Item("id_sucursal"), Leer.Item("id_cliente"), Leer.Item("nomfac"), Leer.Item("IMG"), Leer.Item("AccionIMG"), "Subir Factura", Leer.Item("Periodo"))
                ' Rows without evidence get red text on a grey background. Rows with evidence get
                ' dark green on white.
                If Trim(Leer.Item("AccionIMG")).ToString.ToUpper = "NO IMG" Then
                    dgvFacturasFirmadas.Rows(dgvFacturasFirmadas.Rows.Count - 1).DefaultCellStyle.BackColor = Color.WhiteSmoke
                    dgvFacturasFirmadas.Rows(dgvFacturasFirmadas.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Red
                Else
                    dgvFacturasFirmadas.Rows(dgvFacturasFirmadas.Rows.Count - 1).DefaultCellStyle.BackColor = Color.White
                    dgvFacturasFirmadas.Rows(dgvFacturasFirmadas.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkGreen
                End If
            End While
        End If
        Me.Cursor = Cursors.Default
        Leer.Close()
        Leer = Nothing
        Exit Sub
' Any failure above lands here. The cursor is restored and the reader is closed if it was opened
' before the message is shown.
Err_Lst:
        Me.Cursor = Cursors.Default
        If Leer IsNot Nothing Then Leer.Close()
        Leer = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenarGridFacturas )")
    End Sub

    ''' <summary>
    ''' Fills fechainicioFacturas and fechafinFacturas for the current contract and company. If
    ''' several rows match, the last one read wins. If none match, both fields keep their earlier
    ''' values and CalcularPeriodo still runs on them.
    ''' </summary>
    Public Sub AsignaFechasPeriodo()
        On Error GoTo Err_Lst

        Dim Sql As String

        Sql = "select fechainicio,fechafin from rbt.RbtRebates where NumeroContrato= @NumeroContrato and id_empresa ='" & Glb_Id_Empresa & "'"

        Dim Cmd As SqlCommand = New SqlCommand(Sql, Glb_cnnServer)
        ' Concatenating "" turns a Nothing contract number into an empty string, so the parameter
        ' always carries a value.
        Cmd.Parameters.AddWithValue("@NumeroContrato", NumeroContrato & "")
        Dim Leer As SqlDataReader = Cmd.ExecuteReader()
        Me.Cursor = Cursors.WaitCursor

        If Leer.HasRows = True Then
            While Leer.Read()
                fechainicioFacturas = Format(Leer.Item("fechainicio"), "dd/MM/yyyy")
                fechafinFacturas = Format(Leer.Item("fechafin"), "dd/MM/yyyy")
            End While
        End If

        ' CalcularPeriodo advances fechainicioFacturas as it runs, so these dates must be read
        ' again before each call.
        CalcularPeriodo()

        Me.Cursor = Cursors.Default
        Leer.Close()
        Leer = Nothing
        Exit Sub
Err_Lst:
        Me.Cursor = Cursors.Default
        If Leer IsNot Nothing Then Leer.Close()
        Leer = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( AsignaFechasPeriodo )")
    End Sub

    ''' <summary>
    ''' Fills both period combos with one yyyyMM entry per month from contract start to end. Only
    ''' the start's month is compared with the end, so a start on the 15th and an end on the 10th
    ''' two months later gives three entries. If start is after end, both combos stay
    ''' empty and no period filter applies.
    ''' </summary>
    Public Sub CalcularPeriodo()
        Me.cmbperiodofactura.Items.Clear()
        Me.CboPeriodoD.Items.Clear()
        Do While New Date(Year(fechainicioFacturas), Month(fechainicioFacturas), 1) <= fechafinFacturas
            cmbperiodofactura.Items.Add(Year(fechainicioFacturas).ToString + Month(fechainicioFacturas).ToString("00"))
            Me.CboPeriodoD.Items.Add(Year(fechainicioFacturas).ToString + Month(fechainicioFacturas).ToString("00"))
            ' AddMonths keeps or clamps the day, and only year and month are used. After the loop
            ' the field points past the contract end rather than at its start.
            fechainicioFacturas = fechainicioFacturas.AddMonths(1)
        Loop

        If cmbperiodofactura.Items.Count > 0 Then
            cmbperiodofactura.SelectedIndex = 0
        End If

        If Me.CboPeriodoD.Items.Count > 0 Then
            CboPeriodoD.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnConsltarFacturas_Click(sender As Object, e As EventArgs) Handles btnConsltarFacturas.Click
        RellenarGridFacturas()
    End Sub

    Private Sub btnExportarExcel_Click(sender As Object, e As EventArgs) Handles btnExportarExcel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", vbQuestion + vbYesNo, "Exportar a Excel") = vbYes Then
            Me.Cursor = Cursors.WaitCursor
            ' dgvResumenRebate is passed as Grid and dgvDetalleRebates as Grid2.
            Exporta_a_Excel(dgvResumenRebate, dgvDetalleRebates)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Grid2 goes to the first sheet, later named Detalle. Grid goes to a sheet added afterwards
    ''' and named Resumen. Because Worksheets.Add with no arguments inserts before the active sheet,
    ''' Resumen comes first in the workbook.
    ''' </summary>
    Public Sub Exporta_a_Excel(ByVal Grid As DataGridView, ByVal Grid2 As DataGridView)
        Try
            ' Creamos las variables
            Dim exApp As New Excel.Application
            Dim exLibro As Excel.Workbook
            Dim exHoja, exHoja2 As Excel.Worksheet

            exLibro = exApp.Workbooks.Add
            ' The sheet is looked up by the name Hoja1, so Excel's default first sheet must carry
            ' that name or this line throws.
            exHoja = exLibro.Sheets("Hoja1")
            Dim row1, col As Integer
            For row1 = 0 To Grid2.RowCount - 1
                For col = 0 To Grid2.ColumnCount - 1
                    Dim colum As Integer
                    For colum = 1 To Grid2.Columns.Count
                        ' Headers are written inside the data loops, so a grid with no rows
                        ' produces no header row. Data starts at sheet row 2, below the header.
                        exHoja.Cells(1, colum) = Grid2.Columns(colum - 1).HeaderText
                        ' A cell whose Value is Nothing makes ToString throw. The outer Catch then
                        ' shows the exception text and no file is saved.
                        exHoja.Cells(row1 + 2, col + 1) = Grid2.Item(col, row1).Value.ToString

                    Next
                Next
            Next
            'HACER TABLA2-------------------

            exHoja2 = exLibro.Worksheets.Add()
            Dim row2, col2 As Integer
            For row2 = 0 To Grid.RowCount - 1
                For col2 = 0 To Grid.ColumnCount - 1
                    Dim colum1 As Integer
                    For colum1 = 1 To Grid.Columns.Count
                        exHoja2.Cells(1, colum1) = Grid.Columns(colum1 - 1).HeaderText
                        exHoja2.Cells(row2 + 2, col2 + 1) = Grid.Item(col2, row2).Value.ToString
                    Next
                Next
            Next
            exHoja.Columns.AutoFit()
            exHoja2.Columns.AutoFit()
            Dim rg As Excel.Range
            ' Only columns A to O of the header row are made bold, which is the first 15 columns.
            rg = exHoja.Range("A1", "O1")
            Dim rg2 As Excel.Range
            rg2 = exHoja2.Range("A1", "O1")
            rg.Columns.Font.Bold = True
            rg2.Columns.Font.Bold = True
            exHoja.Name = "Detalle"
            exHoja2.Name = "Resumen"
            Dim sDialog As New SaveFileDialog

            sDialog.Filter = "Excel Workbook|*.xls|Excel Workbook 2011|*.xlsx"
            sDialog.Title = "Save Excel File"
            sDialog.FileName = "Export " & Now.ToShortDateString & ".xlsx"
            ' Cancel leaves the export unsaved.
            If sDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
            sDialog.InitialDirectory = "C:/"
            ' OpenFile creates the chosen file, and the stream is closed at once so the path
            ' exists before the checks below.
            If sDialog.FileName <> "" Then
                Dim fs As System.IO.FileStream = CType(sDialog.OpenFile(), System.IO.FileStream)
                fs.Close()
            End If

            '-------------------
            Dim archivoMCR = sDialog.FileName
            ' If the file cannot be opened for writing, for example because another program holds
            ' it, the method returns without saving and without a message.
            Try
                IO.File.OpenWrite(archivoMCR).Close() 'just to see if the file is free (not locked)
            Catch ex As Exception
                Exit Sub
            End Try

            ' The existing file is deleted so SaveAs writes to a path that no longer exists.
            If IO.File.Exists(archivoMCR) Then
                IO.File.Delete(archivoMCR) 'file deleted, new created
            End If

            exLibro.SaveAs(archivoMCR)
            ' The saved file is opened again and Excel is made visible, so the user sees the
            ' export.
            exApp.Workbooks.Open(archivoMCR)
            exApp.Visible = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Releases a COM reference and forces a collection. Setting obj to Nothing affects only this
    ''' ByVal copy, not the caller's variable.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' Opens the target through NetFunciones.AbrirConAplicacion. A Win32Exception is shown only
    ''' when its ErrorCode equals the listed value; any other code is ignored without a message.
    ''' </summary>
    Public Sub AbrirEnNavegador(ByVal target As String)
        Try
            NetFunciones.AbrirConAplicacion(target)
        Catch e As System.ComponentModel.Win32Exception

            If e.ErrorCode = -2147467259 Then

                MessageBox.Show(e.Message)
            End If
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when every claimed invoice of the contract and selected period has an evidence
    ''' file with a non-empty path. Otherwise it shows how many are missing and returns False. The
    ''' subquery counts evidence rows, so an invoice with two such rows counts twice.
    ''' </summary>
    Public Function ValidarFirmas() As Boolean
        On Error GoTo Err_Lst

        Dim Sql As String

        Sql = " Select  Count(distinct(r.Factura)) FacturasTotales,  "
        Sql = Sql & "(Select count(*) FacturasFirmadas From Facturas_Evidencias  E "
        Sql = Sql & "Inner Join "
        Sql = Sql & "(Select RE.Factura From  rbt.RbtRebateReclamado RE "
        Sql = Sql & "			where RE.NumeroContrato = R.NumeroContrato And RE.Periodo = R.Periodo "
        Sql = Sql & "                Group by RE.Factura  ) F on E.Movimiento = F.Factura "
        Sql = Sql & "	Where Len(Coalesce(E.RutaArchivo,'')) >0) FacturasFirmadas  "
        Sql = Sql & "    From rbt.RbtRebateReclamado R "
        Sql = Sql & "Where R.NumeroContrato = @NumeroContrato "
        ' With no period selected, the query returns one row per period, and the loop below keeps
        ' only the counts of the last row read.
        If Len(Trim(cmbperiodofactura.Text)) > 0 Then
            Sql = Sql & " And R.Periodo = @Periodo "
        End If
        Sql = Sql & "Group By R.NumeroContrato, R.Periodo "

        Dim Cmd As SqlCommand = New SqlCommand(Sql, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@NumeroContrato", NumeroContrato & "")
        If Len(Trim(cmbperiodofactura.Text)) > 0 Then Cmd.Parameters.AddWithValue("@Periodo", cmbperiodofactura.Text)
        Dim Leer As SqlDataReader = Cmd.ExecuteReader()
        Dim FacturasTotales As Integer = 0
        Dim FacturasFirmadas As Integer = 0

        Me.Cursor = Cursors.WaitCursor

        If Leer.HasRows = True Then
            While Leer.Read()
                ' Trim turns the value into a string, which is converted back to Integer on
                ' assignment.
                FacturasTotales = Trim(Leer.Item("FacturasTotales"))
                FacturasFirmadas = Trim(Leer.Item("FacturasFirmadas"))
            End While
        End If
        ' With no rows both counts stay 0 and the check passes. With 10 invoices and 7 with
        ' evidence, the message reports 3.
        If FacturasTotales = FacturasFirmadas Then
            ValidarFirmas = True
        Else
            FacturasTotales = FacturasTotales - FacturasFirmadas
            ValidarFirmas = False
            MsgBox("Existen " & FacturasTotales.ToString & " Facturas sin imagen de comprobacion, Favor de verificar antes de continuar", MsgBoxStyle.Information, "Informacion")
        End If

        Me.Cursor = Cursors.Default
        Leer.Close()
        Leer = Nothing
        Exit Function
Err_Lst:
        Me.Cursor = Cursors.Default
        If Leer IsNot Nothing Then Leer.Close()
        Leer = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Valida Datos )")
        Exit Function
    End Function

    ''' <summary>
    ''' Shows one page by detaching the others: 0 is the rebate list, which is also reloaded; 1 is
    ''' configuration, 2 is calculation, 3 detaches every page, and 4 is signed invoices. Acciones
    ''' receives 1 for the list and 2 for every other case.
    ''' </summary>
    Public Sub ResetTABS(iOpc As Integer)
        If iOpc = 0 Then 'GRID DE REBATES
            Acciones(1)
            TabConfiguracion.Parent = Nothing
            TabCalculo.Parent = Nothing
            TabFacturasFirmadas.Parent = Nothing
            TabGeneral.Parent = SSTAB
            RellenadgvRebates()
            Exit Sub
        End If
        If iOpc = 1 Then
            Acciones(2)
            TabGeneral.Parent = Nothing
            TabCalculo.Parent = Nothing
            TabFacturasFirmadas.Parent = Nothing
            ' The configuration page is detached before being attached again, the same order used
            ' for the invoices page below.
            TabConfiguracion.Parent = Nothing
            TabConfiguracion.Parent = SSTAB
            Exit Sub
        End If
        If iOpc = 2 Then
            Acciones(2)
            TabConfiguracion.Parent = Nothing
            TabGeneral.Parent = Nothing
            TabFacturasFirmadas.Parent = Nothing
            TabCalculo.Parent = Nothing
            TabCalculo.Parent = SSTAB
            Exit Sub
        End If
        If iOpc = 3 Then
            Acciones(2)
            TabConfiguracion.Parent = Nothing
            TabCalculo.Parent = Nothing
            TabGeneral.Parent = Nothing
            TabFacturasFirmadas.Parent = Nothing
            Exit Sub
        End If
        If iOpc = 4 Then
            Acciones(2)
            TabConfiguracion.Parent = Nothing
            TabCalculo.Parent = Nothing
            TabGeneral.Parent = Nothing
            ' The invoices tab leaves too, so that it is added to an empty control: Mono's
            ' TabControl shows such a page, but not one that only moves into the selected index.
            TabFacturasFirmadas.Parent = Nothing
            TabFacturasFirmadas.Parent = SSTAB
            Exit Sub
        End If
    End Sub

    Private Sub frmAbcRebates_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Me.SplitContainer1.Height = Me.Height - Me.PanelEtiquetaResumen.Height - Me.pnlAutorizacion.Height
        ' The splitter is reset to 400 on every resize, and the tab control leaves 40 pixels below
        ' the actions frame.
        Me.SplitContainer1.SplitterDistance = 400
        Me.SSTAB.Height = Me.Height - Me.FrameAcciones.Height - 40
    End Sub

    Private Sub btnDetalle_Click(sender As Object, e As EventArgs) Handles btnDetalle.Click
        If dgvRebates.Rows.Count > 0 Then
            AsignarDatosRebate()
            If UCase(EstatusRebate) = "CAPTURA" Then
                MsgBox(" El Rebate no ha sido Autorizado ,no es posible revisar el detalle ", MsgBoxStyle.Information, "Informacion")
                Exit Sub
            End If
            ' Only an authorized rebate has its charge recalculated before the detail is loaded.
            ' Other statuses show the values already stored.
            If UCase(EstatusRebate) = "AUTORIZADO" Then
                'CALCULAR LIBRE DE SIPARE POR EL PERIODO ELEGIDO --'
                RBT_CalcularCobroRebate(NumeroContrato)
            End If
            ' The period combos must be filled before ConsultarRebateParaCobrar reads the selected
            ' period.
            AsignaFechasPeriodo()
            ConsultarRebateParaCobrar()
            AjustaEtiquetasTotal()
            ResetTABS(2)
        End If
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Reloads the detail for the current period selection without recalculating the charge.
        ConsultarRebateParaCobrar()
        AjustaEtiquetasTotal()
    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles gpPeriodo.Enter

    End Sub

    Private Sub chkPeriodo_CheckedChanged(sender As Object, e As EventArgs) Handles chkPeriodo.CheckedChanged
        ' The period group is usable only while chkPeriodo is checked.
        If chkPeriodo.Checked = True Then
            gpPeriodo.Enabled = True
        Else
            gpPeriodo.Enabled = False
        End If
    End Sub

    Private Sub btnEliminarRebate_Click(sender As Object, e As EventArgs) Handles btnEliminarRebate.Click
        'CAPTURA
        AsignarDatosRebate()
        ' Only a rebate in CAPTURA status can be deleted. Operation code 2 is passed to
        ' RBT_ABC_Rebates for deletion, and the grid is reloaded only when that call returns True.
        If Not EstatusRebate = "CAPTURA" Then
            MsgBox("El  registro de Rebate: " & Trim(NumeroContrato) & " , no tiene un estatus CAPTURA imposible continuar", MsgBoxStyle.Exclamation, "Atencion")
            Exit Sub
        End If
        If MsgBox("Deseas Eliminar el registro de Rebate : " & Trim(NumeroContrato) & " ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Confirmar") <> MsgBoxResult.No Then
            If RBT_ABC_Rebates(NumeroContrato, "", FechaInicio, FechaFin, 2, "", Nothing, Nothing) Then
                RellenadgvRebates()
            End If
        End If
    End Sub

    Private Sub btnFinalizarRebate_Click(sender As Object, e As EventArgs) Handles btnFinalizarRebate.Click
        'AUTORIZADO
        If MsgBox("Deseas Finalizar el registro de Rebate : " & Trim(NumeroContrato) & " ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Confirmar") <> MsgBoxResult.No Then
            If RBT_ABC_Rebates(NumeroContrato, "", FechaInicio, FechaFin, 3, "", Nothing, Nothing) Then
                ResetTABS(0)
            End If
        End If
    End Sub

    Private Sub BtnXML_Click(sender As Object, e As EventArgs) Handles BtnXML.Click
        Dim XMLRebate As String
        Dim DocRebate As String
        Dim RutaXMLRebate As String

        ' Runs only when the invoices grid has rows, but the XML itself comes from
        ' rbt_GetXMLRebate for the contract. Files go to a Rebates folder under the user's
        ' documents, in a subfolder named after the contract.
        If dgvFacturasFirmadas.Rows.Count > 0 Then
            Dim carpetaXML As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            carpetaXML = Path.Combine(carpetaXML, "Rebates", NumeroContrato)
            MsgBox("Los Archivos se almacenaran en " & vbCr & vbCr & carpetaXML, MsgBoxStyle.Information, "Ruta de Descarga")

            ' The modal started here is closed by CancelarModal in both the files and the no-files
            ' branches.
            Me.miBackWorker.IniciarModal(2)

            Dim ds_dataXML As DataSet
            ds_dataXML = rbt_GetXMLRebate(NumeroContrato)


            Dim cntArchivos As Integer = 0
            cntArchivos = ds_dataXML.Tables(0).Rows.Count
            If cntArchivos > 0 Then
                If Not IO.Directory.Exists(carpetaXML) Then IO.Directory.CreateDirectory(carpetaXML)

                For Each row As DataRow In ds_dataXML.Tables(0).Rows
                    XMLRebate = Convert.ToString(row("XML"))
                    ' Cve_Documento becomes the file name, with ".xml" appended.
                    DocRebate = row("Cve_Documento")
                    ' Rows with empty XML are skipped, yet cntArchivos still counts every returned
                    ' row, so the final message includes the skipped rows.
                    If Len(XMLRebate) > 0 Then
                        RutaXMLRebate = Path.Combine(carpetaXML, DocRebate & ".xml")
                        ' The old file is deleted first, so the append flag passed to WriteAllText
                        ' writes into a fresh file instead of extending the old content.
                        If My.Computer.FileSystem.FileExists(RutaXMLRebate) Then
                            My.Computer.FileSystem.DeleteFile(RutaXMLRebate)
                            My.Computer.FileSystem.WriteAllText(RutaXMLRebate, XMLRebate, True)
                        Else
                            My.Computer.FileSystem.WriteAllText(RutaXMLRebate, XMLRebate, True)
                        End If
                    End If
                Next row

                Me.miBackWorker.CancelarModal()
                MsgBox("Proceso finalizado!!." & vbCr & " Se descargaron " & Str(cntArchivos) & " archivos " & carpetaXML, MsgBoxStyle.Information, "Descarga terminada")

            Else
                Me.miBackWorker.CancelarModal()
            End If

        End If
    End Sub

    Private Sub dgvFacturasFirmadas_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFacturasFirmadas.CellContentClick

    End Sub
End Class
