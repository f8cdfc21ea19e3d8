' Loads expense requests and their receipts from the SQL Server connection `Glb_cnnServer` into
' the form's grids, and handles a few buttons on the form. `RellenaGrid` runs the query built by
' `EstableceSql` and fills `Grid`, with one colour per status and an overdue mark on the receipt
' deadline. `RellenaGridComprobante` loads the receipts of one request into `dgvComprobante` and
' then calls `FaltaXComprobar`. `FaltaXComprobar` reads the totals back from that grid, so it must
' run after the grid is filled. The cancel button resets the form and reloads the main grid, and
' the XML button only records the path of a chosen file.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Security.Cryptography
Imports Newtonsoft.Json.Linq
Imports System.Drawing


Imports System.Security.Cryptography.Xml
Imports System.Xml
Imports System.Runtime.InteropServices

Imports OfficeOpenXml
Imports OfficeOpenXml.Core.ExcelPackage
Imports System.Web
Imports System.Globalization



Partial Public Class SolicitudDeGastos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills `Grid` row by row from the query built by `EstableceSql`, then appends a totals row.
    ''' Any runtime error jumps to `GLB_MsgError`, and rows added before the error stay in the grid.
    ''' </summary>
    Private Sub RellenaGrid()
        On Error GoTo GLB_MsgError

        Dim total_hombre As Decimal
        Dim total_premujer As Decimal
        Dim total_Porc_30 As Decimal
        Dim total_Porc_70 As Decimal
        Dim iRecords As Integer
        Dim strSql As String

        strSql = EstableceSql()

        Dim comm As SqlCommand = New SqlCommand(strSql, Glb_cnnServer)
        Dim Reader As SqlDataReader = comm.ExecuteReader()

        iRecords = 0

        Barra.Value = 0

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor


        Grid.Rows.Clear()

        If Reader.HasRows Then
            Do While Reader.Read()

                'SE AGREGO ESTO PARA MOSTRAR EN LA COLUMNA DE MONTO
                Dim Monto As Decimal = Convert.ToDecimal(Trim(Reader("monto")))
                ' `Format` returns a string, which is converted back into the Decimal, so the
                ' amount is rounded to two decimals; for example, 1234.567 becomes 1234.57.
                Monto = Format(Monto, "0.00")
                ' SE TERMINA

                Grid.Rows.Add()

                Monto = Convert.ToDecimal(Trim(Reader("monto")))
                Monto = Format(Monto, "0.00")

                'SE ESTA MOSTRANDO EN EL GRID
                Grid.Rows(Grid.RowCount - 1).Cells("Col_Empresa").Value = Trim(Reader("Id_Empresa"))
                Grid.Rows(Grid.RowCount - 1).Cells("Col_Sucursal").Value = Trim(Reader("id_sucursal"))
                Grid.Rows(Grid.RowCount - 1).Cells("Col_id").Value = Trim(Reader("Solicitud"))
                Grid.Rows(Grid.RowCount - 1).Cells("Col_TpoGasto").Value = Trim(Reader("TPO_GASTO"))
                Grid.Rows(Grid.RowCount - 1).Cells("Col_Solicitante").Value = Trim(Reader("solicita"))
                Grid.Rows(Grid.RowCount - 1).Cells("Col_Fecha").Value = Format(Reader("fecha"), "dd/MM/yyyy")
                Grid.Rows(Grid.RowCount - 1).Cells("Col_Concepto").Value = Trim(Reader("concepto"))
                Grid.Rows(Grid.RowCount - 1).Cells("Col_Poliza_PSG").Value = Trim(Reader("Poliza_PSG"))
                Grid.Rows(Grid.RowCount - 1).Cells("Col_Poliza_CPSG").Value = Trim(Reader("Poliza_CPSG"))
                Grid.Rows(Grid.RowCount - 1).Cells("Col_Poliza_CMG").Value = Trim(Reader("Poliza_CMG"))
                Grid.Rows(Grid.RowCount - 1).Cells("Col_Poliza_CCMG").Value = Trim(Reader("Poliza_CCMG"))
                Grid.Rows(Grid.RowCount - 1).Cells("Col_Comentarios").Value = Trim(Reader("comentarios"))
                Grid.Rows(Grid.RowCount - 1).Cells("Col_Estatus").Value = Trim(Reader("Estatus"))
                Grid.Rows(Grid.RowCount - 1).Cells("Col_Monto").Value = Monto
                Grid.Rows(Grid.RowCount - 1).Cells("Col_Moneda").Value = Trim(Reader("moneda"))
                Grid.Rows(Grid.RowCount - 1).Cells("Col_Fum").Value = Trim(Reader("fum"))
                Grid.Rows(Grid.RowCount - 1).Cells("Col_Id_Usuario_Fum").Value = Trim(Reader("id_usuario"))
                Grid.Rows(Grid.RowCount - 1).Cells("Col_IdSolicitante").Value = Trim(Reader("id_solicita"))

                Grid.Rows(Grid.RowCount - 1).Cells("Col_ClabeDestino").Value = Trim(Reader("Clabe_Destino").ToString)
                Grid.Rows(Grid.RowCount - 1).Cells("Col_TitularDestino").Value = Trim(Reader("Titular_Destino").ToString)

                ' The cell reads "SÍ" only when the field's text is exactly "1". Any other value,
                ' including a database null (whose ToString is empty), shows "No".
                Grid.Rows(Grid.RowCount - 1).Cells("Col_Pagado").Value = If(Trim(Reader("Deposito_Realizado").ToString) = "1", "SÍ", "No")

                Dim fechaTexto As String = Trim(Reader("FechaLimiteComp").ToString)

                'se trata de convertor el string a datetime method 01:
                Dim FechaLimiteComp As DateTime
                ' An empty or null deadline leaves the cell blank and skips the overdue check. A
                ' non-empty value must parse under the invariant culture, or the error handler
                ' takes over.
                If fechaTexto <> "" Then
                    FechaLimiteComp = DateTime.Parse(fechaTexto, System.Globalization.CultureInfo.InvariantCulture)
                    Grid.Rows(Grid.RowCount - 1).Cells("Col_FechaLimite").Value = FechaLimiteComp.ToString("dd/MM/yyyy")
                    ' The deadline is marked white on firebrick only when the current time has
                    ' passed it and the request is still awaiting receipts or was rejected. The
                    ' status is trimmed and upper-cased first.
                    If (Date.Now > FechaLimiteComp) And (Trim(UCase(Reader("Estatus"))) = "POR COMPROBAR" Or Trim(UCase(Reader("Estatus"))) = "RECHAZADA") Then
                        Grid.Rows(Grid.RowCount - 1).Cells("Col_FechaLimite").Style.ForeColor = Color.White
                        Grid.Rows(Grid.RowCount - 1).Cells("Col_FechaLimite").Style.BackColor = Color.Firebrick
                    End If
                End If

                ' The whole row is coloured by its trimmed, upper-cased status. Any status not
                ' listed keeps the grid's default colour, and the overdue style on the deadline
                ' cell still applies on top.
                Select Case Trim(UCase(Reader("Estatus")))
                    Case "CAPTURA"
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightPink
                    Case "AUTORIZADA_FINANZAS"
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Orange
                    Case "PENDIENTE DE PAGO"
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Khaki
                    Case "POR COMPROBAR"
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightBlue
                    Case "EN PROCESO"
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
                    Case "RECHAZADA"
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Crimson
                    Case "FINALIZADA"
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGreen
                End Select

                iRecords = iRecords + 1

                ' Raising Maximum before Value keeps Value from going past Maximum, so the bar
                ' stays full as rows are counted in.
                Barra.Maximum = iRecords
                Barra.Value = Barra.Value + 1

            Loop
        End If

        Barra.Value = Barra.Maximum

        ' Values are placed by column position, so this closing row depends on the grid's column
        ' order.
        ' The grid has fewer columns than values: Windows drops the extra ones, Mono throws, so
        ' they are cut to the grid's columns.
        Grid.Rows.Add(New Object() {"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", FormatNumber(total_hombre, 2), "", "", FormatNumber(total_premujer, 4), FormatNumber(total_Porc_30, 4), FormatNumber(total_Porc_70, 4)}.Take(Grid.ColumnCount).ToArray())

        ' The totals row gets its own colour so it stands apart from the status colours of the
        ' data rows.
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightCyan

        ' The count in the title includes only the rows read from the reader, not the totals row.
        Me.Text = My.Application.Info.ProductName & " (" & iRecords & ") " & "Pedidos De Compra Encontrados "
        Me.Cursor = System.Windows.Forms.Cursors.Default


        Reader.Close()

        Reader = Nothing

        Exit Sub
' Closes the reader if one was opened, restores the cursor and fills the progress bar, then shows
' the error text. This keeps the form usable after a failure.
GLB_MsgError:
        If Reader IsNot Nothing Then Reader.Close()
        Reader = Nothing
        Me.Cursor = System.Windows.Forms.Cursors.Default

        Barra.Value = Barra.Maximum

        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")

    End Sub

    ''' <summary>
    ''' Unless `AccionPedidos` is 3, the user is told the action was cancelled. The form is then
    ''' reset, the main grid is reloaded, and the index tab is shown again.
    ''' </summary>
    Private Sub CmdCancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancela.Click

        If AccionPedidos <> 3 Then
            MsgBox("Accion Cancelada", MsgBoxStyle.Exclamation, "Cancelar")
        End If

        ActivaAcciones()
        DesActivaOpciones()

        ' Clearing `AccionPedidos` before `RellenaGrid` runs means the reload happens with no
        ' action in progress.
        AccionPedidos = 0

        Reset()
        Me.Text = My.Application.Info.ProductName

        RellenaGrid()

        iSelectTab = 1
        Me.SSTab.SelectedTab = Me.TabIndice

    End Sub

    Private Sub CmdActualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdActualizar.Click
        Comprobar_Gasto()
    End Sub

    ''' <summary>
    ''' Lists the receipts of one request, ordered by date. The request id is passed as a parameter,
    ''' and a Nothing id is sent as an empty string.
    ''' </summary>
    Private Sub RellenaGridComprobante(Solicitud As String)
        On Error GoTo GLB_MsgError

        Dim strSql As String

        strSql = "select * from ComprobacionGastos where Solicitud = @Solicitud  order by fecha"

        Dim comm As SqlCommand = New SqlCommand(strSql, Glb_cnnServer)
        comm.Parameters.AddWithValue("@Solicitud", If(Solicitud, ""))
        Dim Reader As SqlDataReader = comm.ExecuteReader()

        dgvComprobante.Rows.Clear()

        If Reader.HasRows Then
            Do While Reader.Read()
                dgvComprobante.Rows.Add()
                dgvComprobante.Rows(dgvComprobante.RowCount - 1).Cells("Col_Solicitud").Value = Trim(Reader("Solicitud"))
                dgvComprobante.Rows(dgvComprobante.RowCount - 1).Cells("Col_Renglon").Value = Trim(Reader("Renglon"))
                dgvComprobante.Rows(dgvComprobante.RowCount - 1).Cells("Col_FechaComp").Value = Format(Reader("Fecha"), "dd/MM/yyyy")
                dgvComprobante.Rows(dgvComprobante.RowCount - 1).Cells("Col_Cuenta").Value = Trim(Reader("Cuenta"))
                dgvComprobante.Rows(dgvComprobante.RowCount - 1).Cells("Col_TipoGasto").Value = Trim(Reader("TipoGasto"))
                dgvComprobante.Rows(dgvComprobante.RowCount - 1).Cells("Col_EstatusComp").Value = Trim(Reader("Estatus"))
                ' Each tax and amount column is converted to Decimal and stored as "N2" text, with
                ' a thousands separator and two decimals. A null amount cannot be converted, and
                ' the error handler takes over.
                dgvComprobante.Rows(dgvComprobante.RowCount - 1).Cells("Col_Iva8").Value = CDec(Trim(Reader("Iva8"))).ToString("N2")
                dgvComprobante.Rows(dgvComprobante.RowCount - 1).Cells("Col_Iva16").Value = CDec(Trim(Reader("Iva16"))).ToString("N2")
                dgvComprobante.Rows(dgvComprobante.RowCount - 1).Cells("Col_subtotal").Value = CDec(Trim(Reader("Subtotal"))).ToString("N2")
                dgvComprobante.Rows(dgvComprobante.RowCount - 1).Cells("Col_Total").Value = CDec(Trim(Reader("Total"))).ToString("N2")
                dgvComprobante.Rows(dgvComprobante.RowCount - 1).Cells("Col_EsXML").Value = Trim(Reader("EsXML"))
                dgvComprobante.Rows(dgvComprobante.RowCount - 1).Cells("Col_XML").Value = Trim(Reader("Xml"))

                ' Receipts awaiting verification are blue and approved ones are green. Every other
                ' status, including one with different letter case, is crimson.
                If Trim(Reader("Estatus")) = "POR VERIFICAR" Then
                    dgvComprobante.Rows(dgvComprobante.RowCount - 1).DefaultCellStyle.BackColor = Color.LightBlue
                ElseIf Trim(Reader("Estatus")) = "APROBADO" Then
                    dgvComprobante.Rows(dgvComprobante.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
                Else
                    dgvComprobante.Rows(dgvComprobante.RowCount - 1).DefaultCellStyle.BackColor = Color.Crimson
                End If

            Loop
        End If

        ' Called before the reader is closed, but it reads only the grid. An error inside it, such
        ' as a non-numeric `txtCompMonto`, is caught by this method's handler.
        FaltaXComprobar()

        Reader.Close()

        Reader = Nothing

        Exit Sub
GLB_MsgError:
        If Reader IsNot Nothing Then Reader.Close()
        Reader = Nothing

        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGridComprobante )")

    End Sub

    ''' <summary>
    ''' Computes the amount still to be covered by receipts as the request amount in `txtCompMonto`,
    ''' rounded to two decimals, minus the rounded sum of the grid's total column. For example, 1000
    ''' with receipts of 300.50 and 200.00 shows 499.50, and an empty grid shows the full amount.
    ''' </summary>
    Private Sub FaltaXComprobar()
        Dim Total As Double = 0.0
        Dim FaltaDisponer As Decimal
        For Each row As DataGridViewRow In dgvComprobante.Rows
            ' Cell lookup by column name ignores letter case, so "Col_total" finds the same column
            ' as "Col_Total". The "N2" text, including its thousands separator, parses back to a
            ' Decimal.
            Total += Convert.ToDecimal(row.Cells("Col_total").Value)
        Next
        Total = Math.Round(Total, 2)
        FaltaDisponer = CDec(Math.Round(CDec(txtCompMonto.Text), 2)) - Total
        txtfaltaxComprobar.Text = FaltaDisponer.ToString("N2")
    End Sub

    ''' <summary>
    ''' Lets the user pick an XML file and only writes its full path to `txtComprobante`. Cancelling
    ''' the dialog leaves the previous path unchanged.
    ''' </summary>
    Private Sub BtnImportarXML_Click(sender As Object, e As EventArgs) Handles BtnImportarXML.Click
        Dim strfilename As String
        strfilename = ""

        Dim strDesktopPath As String

        ' `SpecialFolder.Personal` is the user's Documents folder, so the dialog starts there.
        strDesktopPath = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        With OpenXML
            .InitialDirectory = strDesktopPath
            .Title = "Abrir XML desde..."
            .Filter = "Archivo XML (*.xml)|*.xml|All Files (*.*)|*.*"
            .ShowHelp = True
            ' With `RestoreDirectory` False, the process's current directory may stay at the
            ' folder the user picked.
            .RestoreDirectory = False
        End With

        If OpenXML.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            strfilename = OpenXML.FileName
            txtComprobante.Text = strfilename
        End If

    End Sub

End Class
