' Lists the claimed invoices of a rebate contract with their signed-invoice images, lets the user
' upload or view each image, and checks that every invoice has one. AsignaFechasPeriodo loads the
' contract's date range and then calls CalcularPeriodo, which fills the period combos.
' cmbperiodofactura.Text then filters both RellenarGridFacturas and ValidarFirmas. The form fields
' NumeroContrato, fechainicioFacturas and fechafinFacturas are shared state read across these
' routines. Other handlers export the summary and detail grids to Excel, switch the visible tab by
' reparenting tab pages, and send a credit-note XML file to a stored procedure.
Imports System.Data.SqlClient
Imports System.IO
Imports System.GC
Imports System.Xml

Partial Public Class frmPolizasRebates
    Inherits System.Windows.Forms.Form

    'Flag para conocer si la informacion guardada del Rebate esta confirmada y se puede generar la Provision o no 


    Public Sub RellenarGridFacturas()
        ' Any runtime error jumps to Error_Renamed, which restores the cursor, closes the reader
        ' if one was opened and shows the error text; the grid keeps whatever rows were added
        ' before the failure.
        On Error GoTo Error_Renamed

        Dim SQL As String

        ' The IMG column carries the stored image bytes, and AccionIMG turns their presence into
        ' the label the grid shows and the cell-click handler later tests ("VER IMG" or "NO IMG").
        SQL = " select F.movimiento'Factura',F.folio,F.fecha,F.id_sucursal,F.id_cliente,F.nomfac, R.FacturaFirmada 'IMG',"
        SQL = SQL & " (case when R.FacturaFirmada is  null then 'NO IMG' else 'VER IMG' end)'AccionIMG' ,  "
        SQL = SQL & " convert(nvarchar(4),year(F.fecha)) +  "
        ' Builds a yyyyMM period from the invoice date, padding the month to two digits: a date in
        ' March 2024 gives '2024' + REPLICATE('0', 2-1) + '3' = '202403'.
        SQL = SQL & " REPLICATE('0',2- len(convert(nvarchar(2),MONTH(F.fecha))) )  +convert(nvarchar(2),MONTH(F.fecha)) Periodo "
        SQL = SQL & " From rbt.RbtRebateReclamado R "
        SQL = SQL & " Join facturas F on R.Factura=F.movimiento "
        ' Only claims with a non-blank contract number are listed, so the optional filters below
        ' are always appended with "and".
        SQL = SQL & " Where len(rtrim(R.NumeroContrato))>0 "

        ' The contract filter is appended only when the form's rebate value is non-blank, while
        ' its parameter is bound from NumeroContrato; with a blank rebate, invoices of all
        ' contracts are listed.
        If Len(Trim(rebate)) > 0 Then SQL = SQL & " and R.NumeroContrato = @NumeroContrato"

        ' A blank period combo omits the period filter, so invoices of every period are listed.
        If Len(Trim(cmbperiodofactura.Text)) > 0 Then SQL = SQL & " and R.Periodo = @Periodo"

        ' "TODAS" in the branch combo means no branch filter.
        If cmbSucursales.Text <> "TODAS" Then SQL = SQL & " And F.id_sucursal = @Sucursal"
        ' With the checkbox ticked, only invoices still lacking an image are listed.
        If chkSinImagen.Checked = True Then
            SQL = SQL & " and R.FacturaFirmada is null "
        End If

        SQL = SQL & " order by  id_sucursal, fecha, folio "

        Dim cmdBusca As New SqlCommand(SQL, Conexiones.Glb_cnnServer)
        ' All three parameters are bound every time; the ones whose placeholder was not appended
        ' to the SQL text are simply not referenced by the query. A Nothing contract number is
        ' sent as an empty string.
        cmdBusca.Parameters.AddWithValue("@NumeroContrato", If(NumeroContrato, ""))
        cmdBusca.Parameters.AddWithValue("@Periodo", cmbperiodofactura.Text)
        cmdBusca.Parameters.AddWithValue("@Sucursal", cmbSucursales.Text)
        Dim drBusca As SqlDataReader = cmdBusca.ExecuteReader

        Cursor = Cursors.WaitCursor
        ' The grid is cleared before reading, so an empty result leaves it empty rather than
        ' showing stale rows.
        dgvFacturasFirmadas.Rows.Clear()
        If drBusca.HasRows = True Then

            While drBusca.Read
                ' The ten values fill the grid columns in order; the fixed text "Subir Factura"
                ' labels the upload column, and the raw image bytes travel in a cell so the view
                ' action can read them without another query.
                dgvFacturasFirmadas.Rows.Add(drBusca("Factura"), drBusca("folio"), Format(drBusca("fecha"), "dd/MM/yyyy"), drBusca("id_sucursal"), drBusca("id_cliente"), drBusca("nomfac"), drBusca("IMG"), drBusca("AccionIMG"), "Subir Factura", drBusca("Periodo"))

                ' Rows without an image are shown in red on WhiteSmoke and rows with one in dark
                ' green on White, so the colour always matches the AccionIMG text of the same row.
                If Trim(drBusca("AccionIMG")).ToString.ToUpper = "NO IMG" Then
                    dgvFacturasFirmadas.Rows(dgvFacturasFirmadas.Rows.Count - 1).DefaultCellStyle.BackColor = Color.WhiteSmoke
                    dgvFacturasFirmadas.Rows(dgvFacturasFirmadas.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Red
                Else

                    dgvFacturasFirmadas.Rows(dgvFacturasFirmadas.Rows.Count - 1).DefaultCellStyle.BackColor = Color.White
                    dgvFacturasFirmadas.Rows(dgvFacturasFirmadas.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkGreen
                End If
            End While

        End If

        Cursor = Cursors.Default

        drBusca.Close()
        drBusca = Nothing
        Exit Sub

Error_Renamed:
        Cursor = Cursors.Default
        If drBusca IsNot Nothing Then drBusca.Close()
        drBusca = Nothing
        MsgBox(Err.Description,, "Error ( RellenarGridFacturas )")

    End Sub

    Public Sub AsignaFechasPeriodo()
        On Error GoTo Error_Renamed

        Dim SQL As String
        ' Reads the start and end dates of the contract for the current company; a Nothing company
        ' id is sent as an empty string.
        SQL = "select fechainicio,fechafin from rbt.RbtRebates where NumeroContrato=@NumeroContrato and id_empresa =@Id_Empresa"
        Dim cmdBusca As New SqlCommand(SQL, Conexiones.Glb_cnnServer)
        cmdBusca.Parameters.AddWithValue("@NumeroContrato", If(NumeroContrato, ""))
        cmdBusca.Parameters.AddWithValue("@Id_Empresa", If(NetVariables.Glb_Id_Empresa, ""))
        Dim drBusca As SqlDataReader = cmdBusca.ExecuteReader

        Cursor = Cursors.WaitCursor

        If drBusca.HasRows = True Then
            While drBusca.Read
                ' If several rows match, the last one read wins; if none match, the dates keep
                ' their previous values and CalcularPeriodo still runs on them.
                fechainicioFacturas = Format(drBusca("fechainicio"), "dd/MM/yyyy")
                fechafinFacturas = Format(drBusca("fechafin"), "dd/MM/yyyy")
            End While
        End If

        ' CalcularPeriodo consumes fechainicioFacturas as it loops, so it must run right after the
        ' dates are loaded here.
        CalcularPeriodo()
        Cursor = Cursors.Default

        drBusca.Close()
        drBusca = Nothing
        Exit Sub

Error_Renamed:
        Cursor = Cursors.Default
        If drBusca IsNot Nothing Then drBusca.Close()
        drBusca = Nothing
        MsgBox(Err.Description,, "Error ( AsignaFechasPeriodo )")

    End Sub
    ''' <summary>
    ''' Fills both period combos with the same yyyyMM list. If the start month is later than the end
    ''' date, both stay empty, and the period-filtered queries then see a blank period.
    ''' </summary>
    Public Sub CalcularPeriodo()
        cmbperiodofactura.Items.Clear()
        CboPeriodoD.Items.Clear()

        ' This loop advances fechainicioFacturas itself, so afterwards it is past fechafinFacturas
        ' and a second call fills nothing until AsignaFechasPeriodo reloads the dates. Each step
        ' keeps the start day, but only its month is compared with the end: 15/01/2024 to
        ' 10/03/2024 gives 202401, 202402 and 202403.
        While New Date(Year(fechainicioFacturas), Month(fechainicioFacturas), 1) <= fechafinFacturas
            cmbperiodofactura.Items.Add(Year(fechainicioFacturas).ToString + Month(fechainicioFacturas).ToString("00"))
            CboPeriodoD.Items.Add(Year(fechainicioFacturas).ToString + Month(fechainicioFacturas).ToString("00"))
            fechainicioFacturas = fechainicioFacturas.AddMonths(1)
        End While

        ' Selecting the first period makes it the default filter for RellenarGridFacturas and
        ' ValidarFirmas.
        If cmbperiodofactura.Items.Count > 0 Then
            cmbperiodofactura.SelectedIndex = 0
        End If

        If CboPeriodoD.Items.Count > 0 Then
            CboPeriodoD.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnConsltarFacturas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsltarFacturas.Click
        RellenarGridFacturas()
    End Sub

    Private Sub btnExportarExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportarExcel.Click
        ' The export runs only when the user answers Yes.
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Exportar a Excel") = MsgBoxResult.Yes Then

            Cursor = Cursors.WaitCursor
            Exporta_a_Excel(dgvResumenRebate, dgvDetalleRebates)
            Cursor = Cursors.Default

        End If
    End Sub

    ''' <summary>
    ''' Writes Grid2 to a sheet named "Detalle" and Grid to a new sheet named "Resumen". It then
    ''' asks where to save, saves the workbook there, opens the saved file and leaves Excel visible
    ''' to the user. Any failure along the way is shown as the full exception text.
    ''' </summary>
    Public Sub Exporta_a_Excel(ByVal Grid As System.Windows.Forms.DataGridView, ByVal Grid2 As System.Windows.Forms.DataGridView)
        Try
            Dim oMissing As Object = System.Reflection.Missing.Value
            Dim oExcel As Microsoft.Office.Interop.Excel.Application
            Dim oBooks As Microsoft.Office.Interop.Excel.Workbook
            Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
            Dim oSheet2 As Microsoft.Office.Interop.Excel.Worksheet
            oExcel = New Microsoft.Office.Interop.Excel.Application
            oBooks = oExcel.Workbooks.Add(oMissing)
            ' The first sheet is looked up by the name "Hoja1"; if the new workbook has no sheet
            ' by that name, the lookup throws and the Catch reports it.
            oSheet = oBooks.Sheets("Hoja1")
            ' Excel cells are 1-based and row 1 holds the headers, so grid cell (column j, row i)
            ' lands in Excel row i+2, column j+1: the first data cell of column 0 goes to A2. The
            ' header row is rewritten on each pass of the inner loop, and an empty grid writes no
            ' headers at all.
            For i As Integer = 0 To Grid2.RowCount - 1
                For j As Integer = 0 To Grid2.ColumnCount - 1
                    For k As Integer = 1 To Grid2.Columns.Count
                        oSheet.Cells(1, k) = Grid2.Columns(k - 1).HeaderText
                        ' A cell whose Value is Nothing is written as empty text.
                        oSheet.Cells(i + 2, j + 1) = Convert.ToString(Grid2(j, i).Value)
                    Next
                Next
            Next

            'Poniendo los libros de excel en secciones, asi se pueden meter varios datagridview en el mismo libro
            oSheet2 = oBooks.Worksheets.Add()
            ' The same layout is used for the summary grid on the second sheet.
            For i As Integer = 0 To Grid.RowCount - 1
                For j As Integer = 0 To Grid.ColumnCount - 1
                    For k As Integer = 1 To Grid.Columns.Count
                        oSheet2.Cells(1, k) = Grid.Columns(k - 1).HeaderText
                        oSheet2.Cells(i + 2, j + 1) = Convert.ToString(Grid(j, i).Value)
                    Next
                Next
            Next
            'Ajustar en el tamaño de celdas
            oSheet.Columns.AutoFit()
            oSheet2.Columns.AutoFit()
            'formateando texto de la primera fila en negritas
            Dim c1 As Microsoft.Office.Interop.Excel.Range = oSheet.Range("A1", "O1")
            ' Bold is applied to A1:O1 only, so headers beyond the fifteenth column stay plain.
            Dim c11 As Microsoft.Office.Interop.Excel.Range = oSheet2.Range("A1", "O1")
            c1.Columns.Font.Bold = True
            c11.Columns.Font.Bold = True

            'Asignando nombres a las secciones 
            oSheet.Name = "Detalle"
            ' The chosen name suggests .xlsx, while the filter also offers .xls.
            oSheet2.Name = "Resumen"
            Dim savefile As System.Windows.Forms.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
            Dim myStream As System.IO.FileStream
            savefile.Filter = "Excel Workbook|*.xls|Excel Workbook 2011|*.xlsx"
            savefile.Title = "Save Excel File"
            savefile.FileName = "Export " & Now.ToString("yyyy-MM-dd") & ".xlsx"
            ' Cancelling the dialog closes the workbook without saving and quits Excel, so no
            ' hidden instance is left behind on that path.
            If savefile.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                oBooks.Close(False)
                oExcel.Quit()
                Exit Sub
            End If
            savefile.InitialDirectory = "C:/"


            ' Opening and closing the stream creates the chosen file, or truncates an existing
            ' one.
            If savefile.FileName <> "" Then
                myStream = savefile.OpenFile()
                myStream.Close()
            End If

            Dim nombreArchivo As String = savefile.FileName()
            ' A file that cannot be opened for writing ends the export without a message.
            Try
                File.OpenWrite(nombreArchivo).Close()
            Catch ex As Exception
                Exit Sub
            End Try


            ' The file created above is deleted before SaveAs, so Excel does not find an existing
            ' file at that path.
            If File.Exists(nombreArchivo) Then File.Delete(nombreArchivo)
            oBooks.SaveAs(nombreArchivo, oMissing, oMissing, oMissing, oMissing, oMissing,
                        Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange, oMissing, oMissing, oMissing, oMissing, oMissing)

            ' The saved file is opened in the same Excel instance before it is made visible, so
            ' the user sees the workbook as it was written.
            oExcel.Workbooks.Open(nombreArchivo, oMissing, oMissing, oMissing, oMissing, oMissing, oMissing, oMissing, oMissing, oMissing, oMissing, oMissing, oMissing, oMissing, oMissing)

            oExcel.Visible = True

        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Releases one COM reference held by the runtime wrapper and forces a garbage collection
    ''' whether or not the release succeeded; an exception from the release is swallowed.
    ''' </summary>
    Private Sub releaseobject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    Private Sub dgvFacturasFirmadas_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFacturasFirmadas.CellClick
        Dim iRow As Integer
        iRow = e.RowIndex

        ' Header-row and row-header clicks report index -1 and are ignored.
        If iRow < 0 Or e.ColumnIndex < 0 Then
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        ' The upload and view actions are chosen by the clicked column's Name, not by its header
        ' text.
        If dgvFacturasFirmadas.Columns(e.ColumnIndex).Name.Trim = "ColSubirImg" Then

            Dim ofile As New OpenFileDialog()
            ofile.Filter = "Imagen |*.jpg;*.jpeg;*.png;"

            If ofile.ShowDialog() = DialogResult.OK Then
                Dim imgAnterior As Image = imgFactura.Image
                ' The image is built from an in-memory copy of the file's bytes, so the picture
                ' box does not keep the file on disk open.
                imgFactura.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(ofile.FileName)))
                ' The previous image is disposed only after the new one is assigned, so the
                ' picture box never points at a disposed image.
                If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
                imgFactura.SizeMode = PictureBoxSizeMode.StretchImage

                Dim sNumeroCOntrato As String = NumeroContrato
                Dim sFactura As String = dgvFacturasFirmadas.Rows(iRow).Cells("ColFactura").Value
                ' The period cell text is converted implicitly to an integer, so "202403" becomes
                ' 202403; non-numeric text raises a conversion error, which this handler does not
                ' catch.
                Dim iPeriodo As Integer = dgvFacturasFirmadas.Rows(iRow).Cells("ColPeriodoF").Value
                Dim bImg() As Byte = VOficina.DameFoto(imgFactura)

                ' The grid is reloaded right after the update, so the row's label and colours
                ' reflect the new image under the current filters.
                Conexiones.RBT_Actualiza_Img_Facturas(sNumeroCOntrato, sFactura, iPeriodo, bImg)

                'rellenar GRid 
                RellenarGridFacturas()

            End If

        End If


        If dgvFacturasFirmadas.Columns(e.ColumnIndex).Name.Trim = "ColVerIMG" Then

            ' The status and bytes are read from the row of the grid's current cell, not from
            ' e.RowIndex.
            Dim EstatusImagen As String = dgvFacturasFirmadas.Rows(dgvFacturasFirmadas.CurrentCell.RowIndex).Cells("ColVerIMG").Value.ToString
            Dim sFile As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

            If EstatusImagen = "VER IMG" Then
                ' Every view reuses the single file Factura.JPG in the user's Documents folder.
                sFile = Path.Combine(sFile, "Factura.JPG")
                Dim BytesImagen As Byte() = dgvFacturasFirmadas.Rows(dgvFacturasFirmadas.CurrentCell.RowIndex).Cells("ColImg").Value
                ' WriteAllBytes is called with append set to True, so any existing file is deleted
                ' first; otherwise the new bytes would be added after the old image.
                If My.Computer.FileSystem.FileExists(sFile) Then
                    My.Computer.FileSystem.DeleteFile(sFile)
                    My.Computer.FileSystem.WriteAllBytes(sFile, BytesImagen, True)
                    AbrirEnNavegador(sFile)
                Else
                    My.Computer.FileSystem.WriteAllBytes(sFile, BytesImagen, True)
                    AbrirEnNavegador(sFile)
                End If
            End If
        End If

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Passes the path to NetFunciones.AbrirConAplicacion; exceptions are reported, not rethrown.
    ''' </summary>
    Public Sub AbrirEnNavegador(ByVal target As String)
        Try
            NetFunciones.AbrirConAplicacion(target)
        Catch w32ex As System.ComponentModel.Win32Exception
            ' Only a Win32Exception with this exact error code shows its message; any other
            ' Win32Exception is swallowed silently.
            If w32ex.ErrorCode = -2147467259 Then
                MessageBox.Show(w32ex.Message)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when every claimed invoice of the contract has an image; with no claimed rows,
    ''' both counts stay 0 and the result is True. On a runtime error, it shows the message and
    ''' returns False.
    ''' </summary>
    Public Function ValidarFirmas() As Boolean
        On Error GoTo Error_Renamed

        Dim Total As Integer = 0
        Dim Firmadas As Integer = 0

        Dim SQL As String
        ' Groups by period: Total counts the claims of each period, and the correlated subquery
        ' counts the signed ones in that same period.
        SQL = " select count(*)'Total', "
        SQL = SQL & "(select count(*) from rbt.RbtRebateReclamado RD where RD.NumeroContrato=@NumeroContrato"
        SQL = SQL & " And RD.Periodo =R.Periodo And  RD.FacturaFirmada Is Not null)'Firmadas'"
        SQL = SQL & " from rbt.RbtRebateReclamado R where R.NumeroContrato=@NumeroContrato"
        ' A selected period narrows the check to that period; a blank combo checks all periods of
        ' the contract.
        If Len(Trim(cmbperiodofactura.Text)) > 0 Then SQL = SQL & " and R.Periodo = @Periodo"
        SQL = SQL & " group by R.Periodo "

        Dim cmdBusca As New SqlCommand(SQL, Conexiones.Glb_cnnServer)
        cmdBusca.Parameters.AddWithValue("@NumeroContrato", If(NumeroContrato, ""))
        cmdBusca.Parameters.AddWithValue("@Periodo", cmbperiodofactura.Text)
        Dim drBusca As SqlDataReader = cmdBusca.ExecuteReader

        Cursor = Cursors.WaitCursor

        If drBusca.HasRows = True Then

            ' The query returns one row per period, and the counts of every row are added, so all
            ' periods read are compared.
            While drBusca.Read
                Total = Total + CInt(drBusca("Total"))
                Firmadas = Firmadas + CInt(drBusca("Firmadas"))
            End While
        End If

        If Total = Firmadas Then
            ValidarFirmas = True
        Else
            ' Total is reused to hold the missing count. For example, periods 202401 with 5 of 5
            ' signed and 202402 with 1 of 3 signed give 8 - 6 = 2 in the message.
            Total = Total - Firmadas
            ValidarFirmas = False
            MsgBox("Existen " & Total.ToString & " Facturas sin imagen de comprobacion, Favor de verificar antes de continuar", MsgBoxStyle.Information, "Informacion")
        End If

        Cursor = Cursors.Default
        drBusca.Close()
        drBusca = Nothing

        Exit Function

Error_Renamed:
        Cursor = Cursors.Default
        If drBusca IsNot Nothing Then drBusca.Close()
        drBusca = Nothing
        MsgBox(Err.Description,, "Error ( Valida Datos )")
    End Function

    ''' <summary>
    ''' Shows one tab by parenting it to SSTAB and hides the others by setting their Parent to
    ''' Nothing. Values 0, 2 and 4 select the General, Calculo and Facturas Firmadas tabs; 1 hides
    ''' all three; any other value changes nothing.
    ''' </summary>
    Public Sub ResetTABS(ByVal iOpc As Integer)
        If iOpc = 0 Then 'TAB General
            Acciones(1)
            TabCalculo.Parent = Nothing
            TabFacturasFirmadas.Parent = Nothing
            TabGeneral.Parent = SSTAB
            ' Option 0 also reloads the rebates grid.
            RellenadgvRebates()
        ElseIf iOpc = 1 Then
            Acciones(2)
            TabGeneral.Parent = Nothing
            TabCalculo.Parent = Nothing
            TabFacturasFirmadas.Parent = Nothing
        ElseIf iOpc = 2 Then 'TAB Calculo
            Acciones(2)
            TabGeneral.Parent = Nothing
            TabFacturasFirmadas.Parent = Nothing
            TabCalculo.Parent = SSTAB
        ElseIf iOpc = 4 Then
            Acciones(2)
            TabCalculo.Parent = Nothing
            TabGeneral.Parent = Nothing
            TabFacturasFirmadas.Parent = SSTAB
        End If
    End Sub
    Private Sub frmPolizasRebates_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The tab control fills the form height left over after the actions frame, minus a fixed
        ' 40-pixel margin.
        SSTAB.Height = Me.Height - FrameAcciones.Height - 40
    End Sub

    Private Sub btnDetalle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetalle.Click
        If dgvRebates.Rows.Count > 0 Then

            AsignarDatosRebate()
            ' Statuses are compared in upper case: CAPTURA stops here, AUTORIZADO first runs the
            ' server-side calculation for the contract, and any other status goes straight to
            ' loading.
            If UCase(EstatusRebate) = "CAPTURA" Then
                MsgBox(" El Rebate no ha sido Autorizado ,no es posible revisar el detalle ", vbInformation + vbOKOnly, "Informacion")
                Exit Sub
            ElseIf UCase(EstatusRebate) = "AUTORIZADO" Then
                Conexiones.RBT_CalcularCobroRebate(NumeroContrato)
            End If

            ' Dates and periods are loaded before the rebate data, the totals and the switch to
            ' the calculation tab.
            AsignaFechasPeriodo()
            ConsultarRebateParaCobrar()
            AjustaEtiquetasTotal()
            ResetTABS(2)
        End If
    End Sub


    ''' <summary>
    ''' Reloads the rebate data and totals without recalculating or reloading the period dates.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ConsultarRebateParaCobrar()
        AjustaEtiquetasTotal()
    End Sub

    ''' <summary>
    ''' Requires at least one rebate row; after confirmation it calls RBT_Genera_Nota_Provision for
    ''' the current contract with the value 1, then reloads the rebates grid.
    ''' </summary>
    Private Sub BtnGenerarNota_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerarNota.Click
        If dgvRebates.Rows.Count > 0 Then
            AsignarDatosRebate()
            If MsgBox("Deseas Generar la Poliza de Provision para el Rebate con Numero de contrato " & NumeroContrato & "?", vbYesNo + vbQuestion) = vbYes Then
                Conexiones.RBT_Genera_Nota_Provision(NumeroContrato, 1)
                RellenadgvRebates()

            Else : Exit Sub : End If
        End If
    End Sub

    Private Sub BtnImportarXML_Click(sender As Object, e As EventArgs) Handles BtnImportarXML.Click
        'Primero Controlamos que exista información para trabajar
        If dgvRebates.Rows.Count > 0 Then

            AsignarDatosRebate()

            ' Any answer other than No continues; with a Yes/No box, that means Yes.
            If MsgBox("Deseas Importar el Archivo XML de la Nota de Credito del Rebate con Numero de contrato " & NumeroContrato & "?", vbQuestion + vbYesNo) <> vbNo Then
                'Variables
                Dim Documento_Xml As String = "" : Dim carpeta As String

                'Proceso de busqueda de archivo Xml, usamos el componente OpenFileDialog
                'Establecemos un directorio inicial que será la ruta de acceso a la carpeta de "Documentos" del PC
                carpeta = Environment.GetFolderPath(Environment.SpecialFolder.Personal) 'Obteniendo el espacio de la carpeta en la compu cliente .......

                'Asignamos propiedades al OpenFileDialog
                With OpenXML
                    .InitialDirectory = carpeta     'Directorio Inicial 
                    .Title = "Abrir XML desde..."   'Titulo de la caja de diálogo
                    .Filter = "Archivo XML (*.xml)|*.xml|All Files (*.*)|*.*" 'Mostrará archivos con extensión *.xml o todos los archivos
                    .ShowHelp = True                 'Habilitamos la opción de "Ayuda"                         
                    .RestoreDirectory = False        'No restauramos el directorio

                    'Mostrando la caja de diálogo y condicionando que si se presiona sobre le botón "Aceptar" el proceso se realiza. 
                    If OpenXML.ShowDialog = System.Windows.Forms.DialogResult.OK Then

                        'Ponemos en la variable "Documento_Xml" la ruta del archivo seleccionado
                        Documento_Xml = OpenXML.FileName

                        Dim Doc_XML As XmlTextReader = Nothing 'Variable que contendrá el archivo XML
                        Dim sql_XML As Data.SqlTypes.SqlXml 'Variable que recibe el archivo XML
                        'Ponemos dentro de la variable sql_XML el archivo cargado
                        Try
                            Doc_XML = New XmlTextReader(Documento_Xml)
                            ' Prohibiting DTDs makes a file that declares one fail while being
                            ' read, so it gets the format message instead of being loaded.
                            Doc_XML.DtdProcessing = DtdProcessing.Prohibit
                            sql_XML = New Data.SqlTypes.SqlXml(Doc_XML)
                        Catch ex As Exception
                            MsgBox("El XML que quiere importar no tiene el formato correcto, favor de abrirlo con un explorador web como FIREFOX." & vbLf &
                                   "Esto para asegurarse de que su XML tenga un formato correcto." & vbLf & vbLf &
                                   "En caso de no visualizar un XML favor de solicitar nuevamente sus documentos fiscales, ya sea con su proveedor o directamente al SAT." & vbLf, MsgBoxStyle.Critical, "Error de XML")
                            Exit Sub
                        Finally
                            ' The reader is closed on every path, including the early Exit Sub
                            ' from the Catch.
                            If Doc_XML IsNot Nothing Then Doc_XML.Close()
                        End Try
                        'Una vez armado enviamos los parametros al proceso de carga del Xml
                        If GuardarNCRCFDI(sql_XML, NumeroContrato) = True Then
                            ' The rebates grid is reloaded only on success; on failure,
                            ' GuardarNCRCFDI has already shown its message.
                            RellenadgvRebates()
                        End If

                    End If
                End With
            End If
        End If
    End Sub

    Public Function GuardarNCRCFDI(ByVal sql_XML As Data.SqlTypes.SqlXml, ByVal NumeroContrato As String) As Boolean
        On Error GoTo Error_Renamed
        ' False is the default, so any early exit through the error handler also reports failure.
        GuardarNCRCFDI = False

        'Iniciamos proceso de guardado en la base de datos
        Dim CmdGeneral As SqlCommand = Nothing
        CmdGeneral = New SqlCommand("rbt.Registrar_XML_NCR", Conexiones.Glb_cnnServer)
        CmdGeneral.CommandType = CommandType.StoredProcedure
        'Parametros------------------------------------------------------ 
        CmdGeneral.Parameters.Add("@Id_Empresa", SqlDbType.NVarChar, 15)
        CmdGeneral.Parameters("@Id_Empresa").Value = NetVariables.Glb_Id_Empresa
        CmdGeneral.Parameters("@Id_Empresa").Direction = ParameterDirection.Input
        '---------------------------------------------------------------- 
        CmdGeneral.Parameters.Add("@sXml", SqlDbType.Xml)
        CmdGeneral.Parameters("@sXml").Value = sql_XML
        CmdGeneral.Parameters("@sXml").Direction = ParameterDirection.Input
        '---------------------------------------------------------------- 
        CmdGeneral.Parameters.Add("@NumeroContrato", SqlDbType.NVarChar, 25)
        CmdGeneral.Parameters("@NumeroContrato").Value = NumeroContrato
        CmdGeneral.Parameters("@NumeroContrato").Direction = ParameterDirection.Input
        '---------------------------------------------------------------- 
        CmdGeneral.Parameters.Add("@Id_Usuario", SqlDbType.NVarChar, 25)
        CmdGeneral.Parameters("@Id_Usuario").Value = NetVariables.Glb_Usuario
        CmdGeneral.Parameters("@Id_Usuario").Direction = ParameterDirection.Input
        '----------------------------------------------------------------- 
        CmdGeneral.Parameters.Add("@iError", SqlDbType.Int)
        ' Output parameters hold values only after ExecuteNonQuery has run, so they are read only
        ' after the call.
        CmdGeneral.Parameters("@iError").Direction = ParameterDirection.Output
        '-----------------------------------------------------------------
        CmdGeneral.Parameters.Add("@msg", SqlDbType.NVarChar, 250)
        CmdGeneral.Parameters("@msg").Direction = ParameterDirection.Output
        '-----------------------------------------------------------------
        CmdGeneral.ExecuteNonQuery()
        'Verificamos resultado del proceso
        If CmdGeneral.Parameters("@iError").Value <> 0 Then
            MsgBox("Error al Intentar Guardar informacion  [" + CmdGeneral.Parameters("@msg").Value + "]", MsgBoxStyle.Exclamation, "Registrar_XML_NCR")
            GuardarNCRCFDI = False
        Else
            GuardarNCRCFDI = True
        End If
        CmdGeneral = Nothing
        Exit Function
' Any runtime error, including a failed connection or execution, ends here with a message and a
' False result.
Error_Renamed:
        CmdGeneral = Nothing
        MsgBox("Error: " + Err.Description, MsgBoxStyle.Exclamation, "GuardarNCRCFDI")
        GuardarNCRCFDI = False
    End Function

    ''' <summary>
    ''' The handler is wired to CellContentClick but its body is empty.
    ''' </summary>
    Private Sub dgvRebates_CellContentClick_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRebates.CellContentClick

    End Sub
End Class
