''' <summary>
''' A Windows form for commission work. It switches among four tabs with CambioTab and among three
''' factor tables with CambioFactor. Factor and seller-objective grids are filled from
''' ConsultasComisiones, imported from sheet "Hoja1" of an .xlsx through Excel interop, exported,
''' and saved back by year and period. The field opc records which factor table is on screen;
''' export, import, apply and cancel all read it, so CambioFactor must set it first. Long operations
''' call BackgroundWorker1.RunWorkerAsync so the worker shows a loading dialog, and
''' ReportProgress(100) closes it. _cerrarModal bridges a close that comes before the dialog
''' appears.
''' </summary>
Public Class frmComisiones

    ''' <summary>
    ''' Created in Load before CambioFactor(1) runs, because that call and every later handler load
    ''' or save through it.
    ''' </summary>
    Dim _consComisiones As ConsultasComisiones
    ''' <summary>
    ''' One loading dialog is reused for every operation: DoWork shows it and a progress report of
    ''' 100 closes it.
    ''' </summary>
    Private _modalInicio As New frm_modalCargando
    ''' <summary>
    ''' Factor table on screen: 1, 2 or 3, assigned only by CambioFactor. It sets the column layout
    ''' used by export, import and apply, and btnF_Cancelar reloads this table.
    ''' </summary>
    Dim opc As Integer
    ''' <summary>
    ''' Set by a progress report of 100 and cleared when the loading dialog hides, so a close that
    ''' arrives before the dialog appears is still applied.
    ''' </summary>
    Dim _cerrarModal As Boolean

    Private Sub frmComisiones_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Hooked before any worker can show the dialog, so a close that arrives before the dialog
        ' is visible is still applied by ModalInicio_VisibleChanged.
        AddHandler _modalInicio.VisibleChanged, AddressOf ModalInicio_VisibleChanged

        ' Must come before CambioFactor(1) and CargarFechas. Setting the period combo raises
        ' SelectedIndexChanged, which reloads objectives through this object.
        _consComisiones = New ConsultasComisiones

        opc = 1
        pnl_inferior1.SendToBack()
        pnl_OcultarMenu.BringToFront()
        pnl_OcultarMenu.Visible = False

        CambioTab(1)
        CambioFactor(1)
        ' Runs last so the default year and period can load objectives once the tabs and factor
        ' grid are set up.
        CargarFechas()


    End Sub

    Private Sub CargarFechas()
        Dim FechaActual = Date.Now
        Dim wAnio As Integer = FechaActual.Year
        ' Month - 1 is the previous month's number, and the index below subtracts one more because
        ' the list is zero-based. Example: in March wMes is 2 and index 1 selects Febrero. In
        ' January the selection moves to December of the previous year.
        Dim wMes As Integer = FechaActual.Month - 1

        ' Adds one entry per year from the first hard-coded year through the current year, oldest
        ' first, to both year combos.
        For w As Integer = 2023 To wAnio
            cmb_Ejercicio_Obj.Items.Add(w.ToString)
            cmb_Ejercicio_Princ.Items.Add(w.ToString)
        Next

        If wMes = 0 Then
            wMes = 12
            wAnio = wAnio - 1
        End If

        ' Both period combos must list the twelve months in order, January first. In December wMes
        ' is 11, so index 10 selects November. After the January wrap, wMes is 12 and index 11
        ' selects December.
        cmb_Perido_Obj.SelectedIndex = (wMes - 1)
        cmb_periodo_Princ.SelectedIndex = (wMes - 1)
        ' Years are assigned by text. After the January wrap, wAnio is one less than the current
        ' year, so that year must already be in the lists built above.
        cmb_Ejercicio_Princ.Text = (wAnio.ToString)
        cmb_Ejercicio_Obj.Text = (wAnio.ToString)
    End Sub

    Private Sub lb_M1_Click(sender As Object, e As EventArgs) Handles lb_M1.Click
        CambioTab(1)
    End Sub

    ''' <summary>
    ''' Resets all four indicator panels, then highlights the chosen one and shows SSTab page tab −
    ''' 1 (tab 3 shows index 2). The objective controls (Label5, cmb_Ejercicio_Obj, Label1,
    ''' cmb_Perido_Obj, Button1) are visible only for tab 4, and pnl_OcultarMenu only for tabs 3 and
    ''' 4. Any other value leaves every indicator WhiteSmoke and changes nothing else.
    ''' </summary>
    Private Sub CambioTab(ByVal tab As Integer)
        pnl_colorM1.BackColor = Color.WhiteSmoke
        pnl_colorM2.BackColor = Color.WhiteSmoke
        pnl_colorM3.BackColor = Color.WhiteSmoke
        pnl_colorM4.BackColor = Color.WhiteSmoke

        Select Case tab
            Case 1
                pnl_colorM1.BackColor = ColorTranslator.FromHtml("#04a1d6")
                pnl_OcultarMenu.Visible = False
                SSTab.SelectedIndex = 0

                Label5.Visible = False
                cmb_Ejercicio_Obj.Visible = False
                Label1.Visible = False
                cmb_Perido_Obj.Visible = False
                Button1.Visible = False

            Case 2
                pnl_colorM2.BackColor = ColorTranslator.FromHtml("#04a1d6")
                pnl_OcultarMenu.Visible = False
                SSTab.SelectedIndex = 1

                Label5.Visible = False
                cmb_Ejercicio_Obj.Visible = False
                Label1.Visible = False
                cmb_Perido_Obj.Visible = False
                Button1.Visible = False

            Case 3
                pnl_colorM3.BackColor = ColorTranslator.FromHtml("#04a1d6")
                ' btn_objGuardar is hidden on tab 3 and shown on tab 4. Tabs 1 and 2 leave its
                ' visibility as it was.
                btn_objGuardar.Visible = False
                pnl_OcultarMenu.Visible = True
                SSTab.SelectedIndex = 2

                Label5.Visible = False
                cmb_Ejercicio_Obj.Visible = False
                Label1.Visible = False
                cmb_Perido_Obj.Visible = False
                Button1.Visible = False

            Case 4
                pnl_colorM4.BackColor = ColorTranslator.FromHtml("#04a1d6")
                btn_objGuardar.Visible = True
                pnl_OcultarMenu.Visible = True
                SSTab.SelectedIndex = 3

                Label5.Visible = True
                cmb_Ejercicio_Obj.Visible = True
                Label1.Visible = True
                cmb_Perido_Obj.Visible = True
                Button1.Visible = True

        End Select
    End Sub

    Private Sub lb_M2_Click(sender As Object, e As EventArgs) Handles lb_M2.Click
        CambioTab(2)
    End Sub

    Private Sub lb_M3_Click(sender As Object, e As EventArgs) Handles lb_M3.Click
        CambioTab(3)
    End Sub

    Private Sub lb_M4_Click(sender As Object, e As EventArgs) Handles lb_M4.Click
        CambioTab(4)
    End Sub

    Private Sub pnl_colorS3_Click(sender As Object, e As EventArgs) Handles pnl_colorS3.Click
        CambioTab(3)
    End Sub

    Private Sub pnl_colorS4_Click(sender As Object, e As EventArgs) Handles pnl_colorS4.Click
        CambioTab(4)
    End Sub

    Private Sub pnl_colorS2_Click(sender As Object, e As EventArgs) Handles pnl_colorS2.Click
        CambioTab(2)
    End Sub

    Private Sub pnl_colorS1_Click(sender As Object, e As EventArgs) Handles pnl_colorS1.Click
        CambioTab(1)
    End Sub

    Private Sub btn_Salir_Click(sender As Object, e As EventArgs) Handles btn_Salir.Click
        Me.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets the three factor indicators and relabels the grid's first three columns. It then
    ''' stores the choice in opc and refills dgv_Factores with CargarFactores, passing a different
    ''' name string for each case. The middle table has only two values, so column 2 is hidden for
    ''' it.
    ''' </summary>
    Private Sub CambioFactor(ByVal tab As Integer)
        pnl_color_f1.BackColor = Color.WhiteSmoke
        pnl_color_f2.BackColor = Color.WhiteSmoke
        pnl_color_f3.BackColor = Color.WhiteSmoke
        ' Clearing first means each call shows only what CargarFactores loads. This is how
        ' btnF_Cancelar discards imported or edited rows that were never applied.
        dgv_Factores.Rows.Clear()

        Select Case tab
            Case 1
                pnl_color_f1.BackColor = ColorTranslator.FromHtml("#04a1d6")
                dgv_Factores.Columns(0).Visible = True
                dgv_Factores.Columns(1).Visible = True
                dgv_Factores.Columns(2).Visible = True
                dgv_Factores.Columns(0).HeaderText = "Ubta"
                dgv_Factores.Columns(1).HeaderText = "Factor"
                dgv_Factores.Columns(2).HeaderText = "Escala"
                opc = 1
                _consComisiones.CargarFactores(dgv_Factores, "com.MargBruto")

            Case 2
                pnl_color_f2.BackColor = ColorTranslator.FromHtml("#04a1d6")
                dgv_Factores.Columns(0).Visible = True
                dgv_Factores.Columns(1).Visible = True
                dgv_Factores.Columns(2).Visible = False
                dgv_Factores.Columns(0).HeaderText = "Volumen"
                dgv_Factores.Columns(1).HeaderText = "Factor"
                dgv_Factores.Columns(2).HeaderText = ""
                opc = 2
                _consComisiones.CargarFactores(dgv_Factores, "com.EscVolVendido")

            Case 3
                pnl_color_f3.BackColor = ColorTranslator.FromHtml("#04a1d6")
                dgv_Factores.Columns(0).Visible = True
                dgv_Factores.Columns(1).Visible = True
                dgv_Factores.Columns(2).Visible = True
                dgv_Factores.Columns(0).HeaderText = "Cartera"
                dgv_Factores.Columns(1).HeaderText = "Días Cartera"
                dgv_Factores.Columns(2).HeaderText = "Factor"
                opc = 3
                _consComisiones.CargarFactores(dgv_Factores, "com.DiasCartera")
        End Select

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        CambioFactor(1)
    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click
        CambioFactor(2)
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        CambioFactor(3)
    End Sub

    Private Sub pnl_text_f1_Click(sender As Object, e As EventArgs) Handles pnl_text_f1.Click
        CambioFactor(1)
    End Sub

    Private Sub pnl_text_f2_Click(sender As Object, e As EventArgs) Handles pnl_text_f2.Click
        CambioFactor(2)
    End Sub

    Private Sub pnl_text_f3_Click(sender As Object, e As EventArgs) Handles pnl_text_f3.Click
        CambioFactor(3)
    End Sub

    Private Sub btn_ExVendedores_Click(sender As Object, e As EventArgs) Handles btn_ExVendedores.Click
        ' Each explorer window is modal, so this handler waits until it is closed.
        Dim frm As New frmModal_VendedoresSCOM
        frm.ShowDialog()
    End Sub

    Private Sub btn_ExClientes_Click(sender As Object, e As EventArgs) Handles btn_ExClientes.Click
        Dim frm As New frmModal_ClientesSCOM
        frm.ShowDialog()
    End Sub

    Private Sub btn_ExArticulos_Click(sender As Object, e As EventArgs) Handles btn_ExArticulos.Click
        Dim frm As New frmModal_ArticulosSCOM
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Imports seller objectives from sheet "Hoja1". Data starts at row 2, with columns 1 to 5
    ''' holding seller id, seller name, region id, company and litros. Rows are only shown in
    ''' dgv_ObjetivosVendedor; btn_objGuardar stores them.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Any runtime error jumps to L0, which closes the loading dialog and shows the message.
        ' Rows added before the error stay in the grid.
        On Error GoTo L0

        Dim oFile As New OpenFileDialog
        Dim sFileFact As String
        Dim i As Integer = 0
        Dim iRow As Integer = 2

        Dim sID_Vendedor As String
        Dim sVendedor As String
        Dim sID_Region As String
        Dim sEmpresa As String
        Dim sLitros As String


        'Excel ****
        Dim objBook As Microsoft.Office.Interop.Excel.Workbook
        Dim objSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim oApp As Microsoft.Office.Interop.Excel.Application

        'Inicia el proceso de lectura de archivo
        oFile.Filter = "Excel Files |*.xlsx"
        oFile.Title = "Open File"
        oFile.ShowDialog()

        ' A cancelled file dialog leaves FileName empty, so nothing is cleared and the loading
        ' dialog is not started.
        If oFile.FileName.ToString <> "" Then
            ' Only the loading dialog runs on the worker. The workbook is read here on the UI
            ' thread.
            BackgroundWorker1.RunWorkerAsync()

            sFileFact = oFile.FileName.ToString

            oApp = New Microsoft.Office.Interop.Excel.Application
            dgv_ObjetivosVendedor.Rows.Clear()

            ' Opened with UpdateLinks False and ReadOnly True, so the source file is not modified.
            objBook = oApp.Workbooks.Open(sFileFact, False, True)
            oApp.ScreenUpdating = False
            ' A workbook without a sheet named "Hoja1" raises an error here, which goes to L0.
            objSheet = objBook.Worksheets("Hoja1")
            objSheet.Select()

            ' iRow advances only on filled rows, so a blank name cell is read four times until i
            ' reaches 4 and ends the loop. Reading therefore stops at the first row whose column 2
            ' is empty, and later rows are ignored.
            While i <= 3
                ' An empty cell's Value trims to an empty string and counts as blank, the same as
                ' a cell of spaces.
                If Len(Trim(objSheet.Cells(iRow, 2).Value)) = 0 Then
                    i = i + 1
                Else

                    sID_Vendedor = Trim(objSheet.Cells(iRow, 1).Value)
                    sVendedor = Trim(objSheet.Cells(iRow, 2).Value)
                    sID_Region = Trim(objSheet.Cells(iRow, 3).Value)
                    sEmpresa = Trim(objSheet.Cells(iRow, 4).Value)
                    sLitros = Trim(objSheet.Cells(iRow, 5).Value)
                    dgv_ObjetivosVendedor.Rows.Add(sID_Vendedor, sVendedor, sID_Region, sEmpresa, sLitros)
                    iRow = iRow + 1

                End If

            End While


            BackgroundWorker1.ReportProgress(100)

            MsgBox("Se han cargado los objetivos correctamente", MsgBoxStyle.Information, "Importado con exito")
        End If
        Exit Sub

L0:
        BackgroundWorker1.ReportProgress(100)
        MsgBox(Err.Description & " Asegúrese que el formato del archivo Excel es correcto. ", MsgBoxStyle.OkOnly, "Error ")

    End Sub

    ''' <summary>
    ''' Builds a table of the grid rows plus the selected year, period, Glb_Usuario and the current
    ''' time. Agregar_Actualizar_ObjtXVendedor then stores it for that year and period. The grid is
    ''' reloaded from the store afterwards, so it shows saved data rather than what was imported.
    ''' </summary>
    Private Sub btn_objGuardar_Click(sender As Object, e As EventArgs) Handles btn_objGuardar.Click

        On Error GoTo L0


        ' An empty grid returns before the loading dialog starts, so no close is needed.
        If dgv_ObjetivosVendedor.Rows.Count <= 0 Then Exit Sub

        BackgroundWorker1.RunWorkerAsync()

        Dim dt As New DataTable()
        dt.Columns.Add(New DataColumn("Empresa", GetType(String)))
        dt.Columns.Add(New DataColumn("Id_Region", GetType(String)))
        dt.Columns.Add(New DataColumn("Id_Vendedor", GetType(String)))
        dt.Columns.Add(New DataColumn("Vendedor", GetType(String)))
        dt.Columns.Add(New DataColumn("Ejercicio", GetType(Integer)))
        dt.Columns.Add(New DataColumn("Periodo", GetType(Integer)))
        dt.Columns.Add(New DataColumn("Litros", GetType(Decimal)))
        dt.Columns.Add(New DataColumn("UsuarioAlta", GetType(String)))
        dt.Columns.Add(New DataColumn("FechaAlta", GetType(DateTime)))

        For Each row As DataGridViewRow In dgv_ObjetivosVendedor.Rows

            ' A row is kept only when all five cells have text and litros is not exactly "0": "0"
            ' is skipped but "0.0" is kept. Because And does not short-circuit, a cell holding
            ' Nothing fails on ToString and ends the save at L0.
            If row.Cells(0).Value.ToString.Length >= 1 And row.Cells(1).Value.ToString.Length >= 1 And row.Cells(2).Value.ToString.Length >= 1 And row.Cells(3).Value.ToString.Length >= 1 And
                row.Cells(4).Value.ToString.Length >= 1 And row.Cells(4).Value.ToString <> "0" Then
                ' The period number is SelectedIndex + 1, so index 2 stores 3. Non-numeric litros
                ' text makes Convert.ToDecimal fail, and the error goes to L0 with the cell-format
                ' message.
                dt.Rows.Add(row.Cells(0).Value, row.Cells(1).Value, row.Cells(2).Value, row.Cells(3).Value, Integer.Parse(cmb_Ejercicio_Obj.Text), cmb_Perido_Obj.SelectedIndex + 1, Convert.ToDecimal(row.Cells(4).Value), NetVariables.Glb_Usuario, Date.Now)
            End If

        Next

        Dim resultado As Integer = _consComisiones.Agregar_Actualizar_ObjtXVendedor(dt, Integer.Parse(cmb_Ejercicio_Obj.Text), cmb_Perido_Obj.SelectedIndex + 1)

        BackgroundWorker1.ReportProgress(100)

        ' Only a result of 1 suppresses the success message; any other value shows it.
        If resultado <> 1 Then
            MsgBox("Objetivos agregados con éxito.")
        End If

        ' Rows that the filter dropped are discarded here, because the grid is replaced by what
        ' CargarObjetivos loads.
        _consComisiones.CargarObjetivos(dgv_ObjetivosVendedor, cmb_Ejercicio_Obj.Text, cmb_Perido_Obj.SelectedIndex + 1)

        Exit Sub

L0:
        BackgroundWorker1.ReportProgress(100)
        MsgBox(Err.Description & " Error el el formato de las celdas. ", MsgBoxStyle.OkOnly, "Error ")

    End Sub

    ''' <summary>
    ''' Changing either the year or the period reloads the objectives for the new pair.
    ''' </summary>
    Private Sub cmb_Ejercicio_Obj_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Ejercicio_Obj.SelectedIndexChanged
        _consComisiones.CargarObjetivos(dgv_ObjetivosVendedor, cmb_Ejercicio_Obj.Text, cmb_Perido_Obj.SelectedIndex + 1)
    End Sub

    Private Sub cmb_Perido_Obj_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Perido_Obj.SelectedIndexChanged
        _consComisiones.CargarObjetivos(dgv_ObjetivosVendedor, cmb_Ejercicio_Obj.Text, cmb_Perido_Obj.SelectedIndex + 1)
    End Sub

    '********DETENER*******

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' ShowDialog blocks this worker thread until the dialog closes, so the worker stays busy
        ' the whole time it is open. This flag turns off the cross-thread check for every control
        ' in the process.
        Control.CheckForIllegalCrossThreadCalls = False
        _modalInicio.ShowDialog()

    End Sub

    ''' <summary>
    ''' Only a report of 100 matters. It sets the flag first; if the dialog is already visible it is
    ''' closed here, otherwise ModalInicio_VisibleChanged applies the flag once the dialog appears.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        If e.ProgressPercentage = 100 Then
            Control.CheckForIllegalCrossThreadCalls = False
            _cerrarModal = True
            If _modalInicio.Visible Then _modalInicio.Close()
        End If
    End Sub

    Private Sub ModalInicio_VisibleChanged(sender As Object, e As EventArgs)
        ' Runs on the dialog's thread. A close requested before the dialog appeared ends it here.
        If _modalInicio.Visible Then
            ' Setting DialogResult on a modal form ends its ShowDialog, which lets DoWork return.
            If _cerrarModal Then _modalInicio.DialogResult = DialogResult.Cancel
        Else
            ' Cleared on hide so the next operation starts with no pending close.
            _cerrarModal = False
        End If
    End Sub

    '*******************

    Private Sub btnF_exportar_Click(sender As Object, e As EventArgs) Handles btnF_exportar.Click

        ' Exports the current factor table. Headers depend on opc, and values are copied by column
        ' name into a temporary grid that Exporta_a_Excel_Factor receives. The third value for
        ' tables 1 and 3 comes from column colF_4.
        BackgroundWorker1.RunWorkerAsync()

        On Error GoTo L0

        Me.Cursor = Cursors.WaitCursor

        ' With no rows, only the message is shown; the loading dialog is still closed by the
        ' report below.
        If dgv_Factores.Rows.Count > 0 Then

            Dim DG As New DataGridView
            DG.RowHeadersVisible = False

            Select Case opc
                Case 1
                    DG.Columns.Add("Col1_T", "Ubta")
                    DG.Columns.Add("Col2_T", "Factor")
                    DG.Columns.Add("Col3_T", "Escala")
                Case 2
                    DG.Columns.Add("Col1_T", "Procentaje")
                    DG.Columns.Add("Col2_T", "Factor")
                Case 3
                    DG.Columns.Add("Col1_T", "Rango Cartera")
                    DG.Columns.Add("Col2_T", "Dias Cartera")
                    DG.Columns.Add("Col3_T", "Factor")
            End Select

            For Each row As DataGridViewRow In dgv_Factores.Rows
                Select Case opc
                    Case 1
                        ' Each value is converted with ToString, so a cell holding Nothing raises
                        ' an error that goes to L0.
                        DG.Rows.Add(row.Cells("colF_1").Value.ToString, row.Cells("colF_2").Value.ToString, row.Cells("colF_4").Value.ToString)
                    Case 2
                        DG.Rows.Add(row.Cells("colF_1").Value.ToString, row.Cells("colF_2").Value.ToString)
                    Case 3
                        DG.Rows.Add(row.Cells("colF_1").Value.ToString, row.Cells("colF_2").Value.ToString, row.Cells("colF_4").Value.ToString)
                End Select
            Next

            _consComisiones.Exporta_a_Excel_Factor(DG)
        Else
            MessageBox.Show("No se puede exportar a excel porque no hay registros")
        End If

        Me.Cursor = Cursors.Default

        BackgroundWorker1.ReportProgress(100)
        Exit Sub

L0:
        BackgroundWorker1.ReportProgress(100)
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Exporta_a_Excel_Factores )")
    End Sub

    ''' <summary>
    ''' Imports factor rows into dgv_Factores for the table selected in opc: three columns for
    ''' tables 1 and 3, two for table 2. The scan works like the objective import: it starts at row
    ''' 2 and stops at the first row whose column 2 is empty. Nothing is stored until btnF_Aplicar.
    ''' </summary>
    Private Sub btnF_Importar_Click(sender As Object, e As EventArgs) Handles btnF_Importar.Click
        On Error GoTo L0

        Dim oFile As New OpenFileDialog
        Dim sFileFact As String
        Dim i As Integer = 0
        Dim iRow As Integer = 2

        'Excel ****
        Dim objBook As Microsoft.Office.Interop.Excel.Workbook
        Dim objSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim oApp As Microsoft.Office.Interop.Excel.Application

        'Inicia el proceso de lectura de archivo
        oFile.Filter = "Excel Files |*.xlsx"
        oFile.Title = "Open File"
        oFile.ShowDialog()

        If oFile.FileName.ToString <> "" Then
            BackgroundWorker1.RunWorkerAsync()
            sFileFact = oFile.FileName.ToString

            oApp = New Microsoft.Office.Interop.Excel.Application
            dgv_Factores.Rows.Clear()

            objBook = oApp.Workbooks.Open(sFileFact, False, True)
            oApp.ScreenUpdating = False
            objSheet = objBook.Worksheets("Hoja1")
            objSheet.Select()

            While i <= 3
                If Len(Trim(objSheet.Cells(iRow, 2).Value)) = 0 Then
                    i = i + 1
                Else
                    Select Case opc
                        Case 1
                            dgv_Factores.Rows.Add(Trim(objSheet.Cells(iRow, 1).Value), Trim(objSheet.Cells(iRow, 2).Value), Trim(objSheet.Cells(iRow, 3).Value))
                        Case 2
                            dgv_Factores.Rows.Add(Trim(objSheet.Cells(iRow, 1).Value), Trim(objSheet.Cells(iRow, 2).Value))
                        Case 3
                            dgv_Factores.Rows.Add(Trim(objSheet.Cells(iRow, 1).Value), Trim(objSheet.Cells(iRow, 2).Value), Trim(objSheet.Cells(iRow, 3).Value))
                    End Select
                    iRow = iRow + 1
                End If

            End While

            BackgroundWorker1.ReportProgress(100)

            MsgBox("Se han cargado los factores correctamente", MsgBoxStyle.Information, "Importado con exito")
        End If
        Exit Sub

L0:
        BackgroundWorker1.ReportProgress(100)
        MsgBox(Err.Description & " Asegúrese que el formato del archivo Excel es correcto. ", MsgBoxStyle.OkOnly, "Error ")
    End Sub

    ''' <summary>
    ''' Copies every factor row into a three-column string table. Agregar_Factores then receives it
    ''' with opc, which tells it which table the rows belong to. A result of 1 returns without a
    ''' message.
    ''' </summary>
    Private Sub btnF_Aplicar_Click(sender As Object, e As EventArgs) Handles btnF_Aplicar.Click
        On Error GoTo L0

        If dgv_Factores.Rows.Count <= 0 Then Exit Sub

        Dim dt As New DataTable()
        dt.Columns.Add(New DataColumn("col1_TT", GetType(String)))
        dt.Columns.Add(New DataColumn("col2_TT", GetType(String)))
        dt.Columns.Add(New DataColumn("col3_TT", GetType(String)))

        For Each row As DataGridViewRow In dgv_Factores.Rows

            If opc = 2 Then
                ' Table 2 has only two values, so "-" fills the third column to keep every row
                ' three wide.
                dt.Rows.Add(row.Cells(0).Value.ToString, row.Cells(1).Value.ToString, "-")
            Else
                dt.Rows.Add(row.Cells(0).Value.ToString, row.Cells(1).Value.ToString, row.Cells(2).Value.ToString)
            End If
        Next

        Dim resultado As Integer = _consComisiones.Agregar_Factores(dt, opc)

        If resultado = 1 Then
            Exit Sub
        Else
            MsgBox("Factores agregados con éxito.")
        End If

        Exit Sub

L0:
        BackgroundWorker1.ReportProgress(100)
        MsgBox(Err.Description & " Error el el formato de las celdas. ", MsgBoxStyle.OkOnly, "Error ")

    End Sub

    ''' <summary>
    ''' Reloads the current table, dropping imported or edited rows that were not applied.
    ''' </summary>
    Private Sub btnF_Cancelar_Click(sender As Object, e As EventArgs) Handles btnF_Cancelar.Click
        CambioFactor(opc)
    End Sub

    ''' <summary>
    ''' Recomputes commissions for the selected period (SelectedIndex + 1) and year text, a region
    ''' value and an optional seller id. An empty txt_IdVend passes an empty string.
    ''' </summary>
    Private Sub btn_recalcular_Click(sender As Object, e As EventArgs) Handles btn_recalcular.Click

        BackgroundWorker1.RunWorkerAsync()

        Dim oRegion As Integer = 0
        Dim vendedor As String = ""


        If txt_IdVend.Text.Length >= 1 Then
            vendedor = txt_IdVend.Text
        Else
            vendedor = ""
        End If

        ' Regions add up as bits: NORTE 1, OCCIDENTE 2, GENERAL 4. Selecting NORTE and GENERAL
        ' gives 5, and no selection gives 0.
        For Each x As String In lb_Region.SelectedItems
            Select Case x
                Case "NORTE"
                    oRegion += 1
                Case "OCCIDENTE"
                    oRegion += 2
                Case "GENERAL"
                    oRegion += 4
            End Select
        Next

        ' SSTab page 0 shows detail: by payment when rdb_Pago is checked, otherwise by client,
        ' each with its own column sizing. Any other page computes the summary into
        ' dgv_comision_resumen.
        If SSTab.SelectedIndex = 0 Then
            If rdb_Pago.Checked = True Then
                Me.DGTest.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                _consComisiones.CLI_SP_GeneraComisionDetalle(DGTest, cmb_periodo_Princ.SelectedIndex + 1, cmb_Ejercicio_Princ.Text, oRegion, vendedor)
            Else
                Me.DGTest.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                _consComisiones.CLI_SP_GeneraComisionDetalleCliente(DGTest, cmb_periodo_Princ.SelectedIndex + 1, cmb_Ejercicio_Princ.Text, oRegion, vendedor)
            End If
        Else
            _consComisiones.CLI_SP_GeneraComisionResumen(dgv_comision_resumen, cmb_periodo_Princ.SelectedIndex + 1, cmb_Ejercicio_Princ.Text, oRegion, vendedor)
        End If

        BackgroundWorker1.ReportProgress(100)


    End Sub

    ''' <summary>
    ''' Exports the detail grid when SSTab page 0 is shown, otherwise the summary grid. Both go
    ''' through the same export call used for factors.
    ''' </summary>
    Private Sub btn_exportar_Click(sender As Object, e As EventArgs) Handles btn_exportar.Click

        BackgroundWorker1.RunWorkerAsync()

        On Error GoTo L0

        Me.Cursor = Cursors.WaitCursor
        If SSTab.SelectedIndex = 0 Then
            If DGTest.Rows.Count > 0 Then
                _consComisiones.Exporta_a_Excel_Factor(DGTest)
            Else
                MessageBox.Show("No se puede exportar a excel porque no hay registros")
            End If
        ElseIf dgv_comision_resumen.Rows.Count > 0 Then
            _consComisiones.Exporta_a_Excel_Factor(dgv_comision_resumen)
        Else
            MessageBox.Show("No se puede exportar a excel porque no hay registros")
        End If

        Me.Cursor = Cursors.Default

        BackgroundWorker1.ReportProgress(100)
        Exit Sub

L0:
        BackgroundWorker1.ReportProgress(100)
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Exporta_a_Excel_ComisionesDetalle )")

    End Sub

    ''' <summary>
    ''' frmSelVendedor returns its choice through NetVariables. Both the id and the name must be
    ''' non-empty, or both text boxes are cleared, which leaves btn_recalcular with no seller
    ''' filter.
    ''' </summary>
    Private Sub btn_vendedor_Click(sender As Object, e As EventArgs) Handles btn_vendedor.Click
        Dim frm As New frmSelVendedor
        frm.ShowDialog()

        If NetVariables.sId_VendedorSel.Length >= 1 And NetVariables.sNombre_VendedorSel.Length >= 1 Then
            Me.txt_IdVend.Text = NetVariables.sId_VendedorSel
            Me.txt_NomVend.Text = NetVariables.sNombre_VendedorSel
        Else
            Me.txt_IdVend.Clear()
            Me.txt_NomVend.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Only in payment-detail mode, a row is painted LightSalmon when its cell at index 20 reads
    ''' exactly "0.00". The row-count and cell-count checks skip rows with fewer than 21 cells. The
    ''' match is on text, so "0" or "0.000" is not highlighted.
    ''' </summary>
    Private Sub DGTest_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles DGTest.RowPrePaint

        If rdb_Pago.Checked Then

            If DGTest.Rows.Count > e.RowIndex AndAlso DGTest.Rows(e.RowIndex).Cells.Count > 20 Then

                If DGTest.Rows(e.RowIndex).Cells(20).Value IsNot Nothing AndAlso DGTest.Rows(e.RowIndex).Cells(20).Value.ToString() = "0.00" Then

                    ' Cambiamos el color del fondo de la fila si la condición se cumple

                    DGTest.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightSalmon

                End If

            End If

        End If


    End Sub

End Class
