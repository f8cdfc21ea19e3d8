' Lists rebate contracts that still have claimed invoices without a signed image, and for a chosen
' contract shows its invoices by monthly period so an image can be uploaded or viewed.
' EstableceSql builds the contract query and RellenadgvRebates fills the contract grid. The
' invoices button copies the selected row into form-level fields, loads the contract's date range,
' builds the yyyyMM period list, then fills the invoices grid and swaps tabs. RellenarGridFacturas
' depends on NumeroContrato, the selected period and txtSucursalF, so those must be set before it
' runs. Other helpers read a rebate layout from an Excel sheet into two DataTables and export two
' grids to a new workbook.
Imports System.IO
Imports System.Drawing.Font
Imports System
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Reflection

Public Class frmFacturasRebates

  ''' <summary>
  ''' Article, description, quantity and rebate rows read from the worksheet; CargarRebate creates
  ''' this table again on each call.
  ''' </summary>
  Private dtRebatesDet As DataTable = Nothing
  ''' <summary>
  ''' One scratch row shared by both tables; it is reassigned before each use, so it never carries
  ''' data from one row to the next.
  ''' </summary>
  Private RowTemDetalle As DataRow
  ''' <summary>
  ''' Branch, client and name rows that follow the "Sucursal" marker in the worksheet.
  ''' </summary>
  Private dtRebatesConfig As DataTable = Nothing

  Private NombreHoja As String
  Private Control As Integer
  ''' <summary>
  ''' Interop objects that CargarRebate reads and releaseObject() closes; xlWorkSheet must be
  ''' assigned before CargarRebate runs.
  ''' </summary>
  Private XlApp As Microsoft.Office.Interop.Excel.Application
  Private xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
  Private xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet

  ''' <summary>
  ''' The selected contract. It filters the invoices query, the period dates and image uploads, and
  ''' it names the output folders. When it is empty, RellenarGridFacturas drops its contract filter.
  ''' </summary>
  Private NumeroContrato As String = ""
  Private NombreContrato As String = ""
  Private FechaInicio As Date
  Private FechaFin As Date
  Private EstatusRebate As String = ""
  Private TipoRebate As String
  Private Poliza As String = ""

  Private dNumNotas As Double = 0  ' Num total de  notas 
  Private dNotasTotal As Double = 0 '   Total de las notas 
  Private dRebateTotal As Double = 0
  Private dNotasSinCPoliza As Double = 0
  Private rbtCargado As Boolean = False
  Private rebate As String = ""

  ''' <summary>
  ''' Adds columns to an existing table, so dtRebatesDet must be created first. Calling this twice
  ''' on the same table throws on the duplicate column names.
  ''' </summary>
  Public Sub CreardtRebatesDet()
    dtRebatesDet.Columns.Add("articulo", GetType(String))
    dtRebatesDet.Columns.Add("Descripcion", GetType(String))
    dtRebatesDet.Columns.Add("Cantidad", GetType(Double))
    dtRebatesDet.Columns.Add("rebate", GetType(Double))
  End Sub

  ''' <summary>
  ''' Same rule as CreardtRebatesDet: the table must exist and must not already have these columns.
  ''' </summary>
  Public Sub CreardtRebatesConfig()
    dtRebatesConfig.Columns.Add("Id_Sucursal", GetType(String))
    dtRebatesConfig.Columns.Add("Id_cliente", GetType(String))
    dtRebatesConfig.Columns.Add("Nombre", GetType(String))
  End Sub

  Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
    RellenadgvRebates()
  End Sub

  ''' <summary>
  ''' Inner-joins each contract to a count of distinct invoices that have a claim row with no signed
  ''' invoice, so contracts with no such invoices are left out. Example: branch "TODAS" with status
  ''' key 0 adds no branch filter and keeps both AUTORIZADO and FINALIZADO.
  ''' </summary>
  Private Function EstableceSql() As String

    Dim rst As String
    rst = ""

    rst += " Select  id_empresa, r.NumeroContrato, NombreContrato, TipoRebate,NumFacturas, FechaInicio, FechaFin, Estatus, id_usuario  "

    rst += " From rbt.RbtRebates R  "
    rst += " inner Join("
    rst += " Select R.NumeroContrato , count(distinct(R.Factura)) as NumFacturas "
    rst += " From rbt.RbtRebateReclamado R "

    rst += " Inner Join facturas F on R.Factura =F.movimiento "
    rst += " Where F.id_empresa =@Empresa "
    If UCase(cmbSucursales.Text) <> "TODAS" And UCase(cmbSucursales.Text) <> "TODOS" Then
      rst += " and F.id_sucursal =@Sucursal "
    End If

    rst += " And R.FacturaFirmada Is null "

    rst += " group by R.NumeroContrato  )X On x.NumeroContrato=R.NumeroContrato"

    rst += " where Id_Empresa =@Empresa"

    ' SelectedValue is the dictionary key set in Load; the matching @Estatus value is the combo's
    ' display text.
    If cmbEstatusConsulta.SelectedValue <> 0 Then
      rst += " and estatus =@Estatus"
    Else
      rst += " and estatus IN('AUTORIZADO','FINALIZADO')"
    End If

    EstableceSql = rst
  End Function

  Sub RellenadgvRebates()
    ' Any error jumps to Err_listar, which restores the cursor, closes the reader if it was opened
    ' and shows the message.
    On Error GoTo Err_listar

    Dim rst As String = ""
    rst = EstableceSql()

    Dim cmd As SqlCommand = New SqlCommand(rst, Glb_cnnServer)
    cmd.Parameters.AddWithValue("@Empresa", Glb_Id_Empresa.Trim)
    cmd.Parameters.AddWithValue("@Sucursal", cmbSucursales.Text)
    cmd.Parameters.AddWithValue("@Estatus", cmbEstatusConsulta.Text)
    Dim dr As SqlDataReader = cmd.ExecuteReader()
    Cursor = Cursors.WaitCursor

    ' Cleared before reading, so an error during the loop leaves only the rows added so far.
    dgvRebates.Rows.Clear()
    If dr.HasRows Then
      Do While dr.Read = True
        ' Values must follow the grid's column order. Trim also turns the numeric invoice count
        ' into text.
        dgvRebates.Rows.Add(Trim(dr("NumeroContrato")), Trim(dr("NombreContrato")), Trim(dr("TipoRebate")), Trim(dr("NumFacturas")), Format(dr("fechainicio"), "dd/MM/yyyy"), Format(dr("fechafin"), "dd/MM/yyyy"), Trim(dr("estatus")), Trim(dr("id_usuario")))
        ' The row just added is always the last one, so Rows.Count - 1 addresses it for coloring.
        If Trim(dr("Estatus")).ToString.ToUpper = "CAPTURA" Then
          dgvRebates.Rows(dgvRebates.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGreen
          dgvRebates.Rows(dgvRebates.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
        ElseIf Trim(dr("Estatus")).ToString.ToUpper = "AUTORIZADO" Then
          dgvRebates.Rows(dgvRebates.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
          dgvRebates.Rows(dgvRebates.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
        ElseIf Trim(dr("Estatus")).ToString.ToUpper = "FINALIZADO" Then
          dgvRebates.Rows(dgvRebates.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
          dgvRebates.Rows(dgvRebates.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
        ElseIf Trim(dr("Estatus")).ToString.ToUpper = "CANCELADO" Then
          dgvRebates.Rows(dgvRebates.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Maroon
          dgvRebates.Rows(dgvRebates.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
        End If
      Loop
    End If
    Cursor = Cursors.Default
    ' The reader must be closed because Glb_cnnServer is shared, and an open reader blocks other
    ' commands on that connection.
    dr.Close()
    dr = Nothing
    Exit Sub
Err_listar:
    Cursor = Cursors.Default
    If dr IsNot Nothing Then dr.Close()
    dr = Nothing
    MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenadgvRebates )")
  End Sub

  Private Function EstableceSqlDetalle() As String

    Dim rst As String
    rst = ""

    rst = "Select * From rbt.RbtRebatesDet Where NumeroContrato =@NumeroContrato"
    EstableceSqlDetalle = rst
  End Function

  Private Sub frmAbcRebates_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Dim estatusFilters As New Dictionary(Of Integer, String)
    estatusFilters.Add(2, "AUTORIZADO")
    estatusFilters.Add(3, "FINALIZADO")
    estatusFilters.Add(0, "TODOS")
    cmbEstatusConsulta.DataSource = New BindingSource(estatusFilters, Nothing)
    cmbEstatusConsulta.DisplayMember = "Value"
    cmbEstatusConsulta.ValueMember = "Key"
    cmbEstatusConsulta.SelectedValue = 3
    ' Gives the first day of the current month; on the 17th, for example, AddDays(-16) lands on
    ' the 1st.
    DpFechaIni.Value = Now.Date.AddDays(-Now.Day + 1)
    pubRellenarCboSucursales(cmbSucursales, False, Glb_TipoSucursales_Clientes)
    ' Runs after both combos are filled, because EstableceSql reads both of them.
    RellenadgvRebates()
  End Sub

  ''' <summary>
  ''' Scans column A from row 1. The first "Nombre Rebate" row means the next row holds the
  ''' contract: B is the number, A the name, C and D the dates and E the type. Detail lines follow,
  ''' recognised by a numeric column C. A "Sucursal" row ends the details, and every later non-blank
  ''' row is read as branch, client and name.
  ''' </summary>
  Private Sub CargarRebate()
    dtRebatesDet = New DataTable("dtRebatesDet")
    CreardtRebatesDet()
    dtRebatesDet.Rows.Clear()

    dtRebatesConfig = New DataTable("dtRebatesConfig")
    CreardtRebatesConfig()
    dtRebatesConfig.Rows.Clear()

    '------------------------------------------------------------
    Dim lngRenglon As Integer = 1
    Dim strArticulo As String = "", strDescripcion As String = ""
    Dim dCantidad As Double = 0
    Dim dRebate As Decimal = 0
    Dim Crebate As Boolean = True
    Dim Detalle As Boolean = False
    Dim leyendo As Boolean = False

    Cursor = Cursors.WaitCursor
    Dim FilasVacias As Integer = 0

    ' The scan stops after five blank rows in a row; any non-blank row resets the count.
    While FilasVacias < 5
      ' VB's Trim turns an empty cell into "", so empty cells count as blank.
      If String.IsNullOrEmpty(Trim(xlWorkSheet.Cells(lngRenglon, 1).Value)) Then

        FilasVacias = FilasVacias + 1
      Else
        FilasVacias = 0
        Dim valorCelda As String = Trim(xlWorkSheet.Cells(lngRenglon, 1).Value.ToString)
        Select Case valorCelda
          Case = "Nombre Rebate"
            ' Crebate limits this to the first "Nombre Rebate" block; later ones are ignored.
            If Crebate = True Then
              lngRenglon = lngRenglon + 1
              NumeroContrato = Trim(xlWorkSheet.Cells(lngRenglon, 2).Value.ToString)
              NombreContrato = Trim(xlWorkSheet.Cells(lngRenglon, 1).Value.ToString)
              ' The cell text is converted to Date with the current culture and throws if it does
              ' not parse.
              FechaInicio = Trim(xlWorkSheet.Cells(lngRenglon, 3).Value.ToString)
              FechaFin = Trim(xlWorkSheet.Cells(lngRenglon, 4).Value.ToString)
              TipoRebate = Trim(xlWorkSheet.Cells(lngRenglon, 5).Value.ToString)
              Detalle = True
              Crebate = False
            End If
        End Select

        If IsNumeric(xlWorkSheet.Cells(lngRenglon, 3).Value) And Detalle = True Then
          strArticulo = Trim(xlWorkSheet.Cells(lngRenglon, 1).Value.ToString)
          strDescripcion = Trim(xlWorkSheet.Cells(lngRenglon, 2).Value.ToString)
          dCantidad = Trim(xlWorkSheet.Cells(lngRenglon, 3).Value.ToString)
          dRebate = Trim(xlWorkSheet.Cells(lngRenglon, 4).Value.ToString)


          RowTemDetalle = dtRebatesDet.NewRow
          RowTemDetalle("articulo") = strArticulo
          RowTemDetalle("Descripcion") = strDescripcion
          RowTemDetalle("Cantidad") = dCantidad
          RowTemDetalle("rebate") = dRebate
          dtRebatesDet.Rows.Add(RowTemDetalle)
        End If

        Select Case valorCelda
          Case = "Sucursal"
            Detalle = False
            leyendo = True
            ' The row index moves past the marker here. Example: "Sucursal" at row 10 reads row 11
            ' below, and the loop then continues at row 12.
            lngRenglon = lngRenglon + 1
        End Select

        Dim id_Sucursal As String
        Dim Id_Cliente As String
        Dim Nombre As String
        If leyendo Then
          id_Sucursal = Trim(xlWorkSheet.Cells(lngRenglon, 1).Value.ToString)
          Id_Cliente = Trim(xlWorkSheet.Cells(lngRenglon, 2).Value.ToString)
          Nombre = Trim(xlWorkSheet.Cells(lngRenglon, 3).Value.ToString)

          RowTemDetalle = dtRebatesConfig.NewRow
          RowTemDetalle("Id_Sucursal") = id_Sucursal
          RowTemDetalle("Id_cliente") = Id_Cliente
          RowTemDetalle("Nombre") = Nombre
          dtRebatesConfig.Rows.Add(RowTemDetalle)
        End If
      End If
      lngRenglon = lngRenglon + 1
    End While
    Cursor = Cursors.Default
  End Sub

  ''' <summary>
  ''' Closes the workbook without saving, quits Excel and releases each interop object so the
  ''' process can end. If the workbook was never opened, the Close call throws, and the Catch still
  ''' clears the fields.
  ''' </summary>
  Private Sub releaseObject()
    Try
      xlWorkBook.Close(False)
      XlApp.Quit()

      If xlWorkSheet IsNot Nothing Then
        Marshal.ReleaseComObject(xlWorkSheet)
      End If
      If xlWorkBook IsNot Nothing Then
        Marshal.ReleaseComObject(xlWorkBook)
      End If
      If XlApp IsNot Nothing Then
        Marshal.ReleaseComObject(XlApp)
      End If
      xlWorkBook = Nothing
      XlApp = Nothing
      xlWorkSheet = Nothing
    Catch
      xlWorkBook = Nothing
      XlApp = Nothing
      xlWorkSheet = Nothing
    Finally
      GC.Collect()
    End Try
  End Sub

  ''' <summary>
  ''' 1 is the contract-list state (invoices button on, exit visible); any other value is the
  ''' invoices state (back visible).
  ''' </summary>
  Public Sub Acciones(ByVal Opc As Integer)
    If Opc = 1 Then
      btnFacturas.Enabled = True
      btnRegresar.Visible = False
      btnSalir.Visible = True
    Else
      btnFacturas.Enabled = False
      btnRegresar.Visible = True
      btnSalir.Visible = False
    End If
  End Sub

  ''' <summary>
  ''' Copies the current contract row into the form fields. Its Exit Sub does not stop the caller,
  ''' so btnFacturas_Click repeats the row check. The dates are parsed back from dd/MM/yyyy text
  ''' using the current culture.
  ''' </summary>
  Public Sub AsignarDatosRebate()
    If dgvRebates.Rows.Count < 1 Then
      MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
      Exit Sub
    End If


    NumeroContrato = dgvRebates.Rows(dgvRebates.CurrentCell.RowIndex).Cells("ColRNumContrato").Value.ToString
    NombreContrato = dgvRebates.Rows(dgvRebates.CurrentCell.RowIndex).Cells("ColRNomContrato").Value.ToString
    TipoRebate = dgvRebates.Rows(dgvRebates.CurrentCell.RowIndex).Cells("ColRTipoRebate").Value.ToString
    FechaInicio = dgvRebates.Rows(dgvRebates.CurrentCell.RowIndex).Cells("ColRFechaInicio").Value.ToString
    FechaFin = dgvRebates.Rows(dgvRebates.CurrentCell.RowIndex).Cells("ColRFechaFin").Value.ToString
  End Sub

  ''' <summary>
  ''' Returns applied-rebate lines whose remaining quantity is not zero, with client and article
  ''' description, ordered by branch, invoice and article.
  ''' </summary>
  Private Function EstableceSqlAplicaRebate() As String

    Dim rst As String
    rst = ""

    rst = " Select F.id_sucursal,F.movimiento,F.folio,F.fecha,(Select nombre from Clientes C where C.id_cliente=F.id_cliente )'Cliente' "
    rst += " ,Ar.articulo,(select  Descripcion from rbt.RebatesDet Rd where Rd.articulo=Ar.articulo and Rd.NumeroContrato=Ar.NumeroContrato )'Descripcion' ,Ar.CantidadFactura,Ar.CantidadAplica,Ar.CantidadRestante "
    rst += " From rbt.AplicaRebate Ar "
    rst += " Join facturas  F on Ar.Factura=F.movimiento "
    rst += " Where Ar.NumeroContrato =@NumeroContrato and ar.CantidadRestante<>0 "

    rst += " and F.fecha between '2022-01-01 00:00:00.000' and 	'2022-01-31 23:59:59.000'"
    rst += "  order by F.id_sucursal,F.movimiento,F.folio,Ar.articulo "

    EstableceSqlAplicaRebate = rst
  End Function

  Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
    Close()
  End Sub

  ''' <summary>
  ''' Groups claims of one contract by article and period, summing amounts, then joins the contract
  ''' detail for the description and rebate, giving one row per article and period.
  ''' </summary>
  Private Function functionSQLResumenRebate() As String
    Dim rst As String
    rst = ""

    rst = " Select X.*,Rd.Descripcion,rd.rebate from ( "
    rst += " select R.NumeroContrato,R.articulo,R.Periodo,sum(R.importe)'importe',sum(R.iva)'iva',sum(R.total)'total' ,sum(R.Reclamado)'Reclamado'  "
    rst += "  from rbt.rbtRebateReclamado R  "
    rst += " where NumeroContrato=@NumeroContrato"
    rst += " group by R.articulo,r.Periodo,R.NumeroContrato "
    rst += " ) X  "
    rst += " join rbtRebatesDet rd on rd.NumeroContrato=X.NumeroContrato and X.articulo=rd.articulo "
    rst += " order by X.articulo "


    functionSQLResumenRebate = rst
  End Function
  Private Sub btnRegresar_Click(sender As Object, e As EventArgs) Handles btnRegresar.Click
    ResetTABS(0)
  End Sub

  ''' <summary>
  ''' The order matters: contract fields, then dates and periods (which selects the first period),
  ''' then the query. Running the query earlier would use the previous contract or period.
  ''' </summary>
  Private Sub btnFacturas_Click(sender As Object, e As EventArgs) Handles btnFacturas.Click
    AsignarDatosRebate()
    If dgvRebates.Rows.Count < 1 Then Exit Sub
    txtSucursalF.Text = cmbSucursales.Text
    AsignaFechasPeriodo()
    RellenarGridFacturas()
    ResetTABS(4)
  End Sub
  ''' <summary>
  ''' Each claim row joins its invoice and, if present, its evidence image. 'VER IMG' and 'NO IMG'
  ''' drive both the row colors and the view click.
  ''' </summary>
  Public Sub RellenarGridFacturas()
    On Error GoTo Err_listar

    Dim rst As String = ""
    rst = " select F.movimiento'Factura',F.folio,F.fecha,F.id_sucursal,F.id_cliente,F.nomfac, E.FacturaFirmada 'IMG',"
    rst += " (case when E.FacturaFirmada is  null then 'NO IMG' else 'VER IMG' end)'AccionIMG' ,  "

    ' Builds yyyyMM to match CalcularPeriodo's format; March 2023 gives "2023" + "0" + "3" =
    ' "202303".
    rst += " convert(nvarchar(4),year(F.fecha)) +  "
    rst += " REPLICATE('0',2- len(convert(nvarchar(2),MONTH(F.fecha))) )  +convert(nvarchar(2),MONTH(F.fecha)) Periodo "

    rst += " From rbt.RbtRebateReclamado R "
    rst += " Inner Join facturas F on R.Factura=F.movimiento "
    rst += " left Join rbt.RbtEvidencias_Facturas E On R.Factura= E.Factura "
    ' Excludes claims with a blank contract and gives the optional filters below a clause to
    ' follow.
    rst += " Where len(rtrim(R.NumeroContrato))>0 "

    If Len(Trim(NumeroContrato)) > 0 Then
      rst += " and R.NumeroContrato = @NumeroContrato"
    End If

    If Len(Trim(cmbperiodofactura.Text)) > 0 Then
      rst += " and R.Periodo = @Periodo"
    End If

    'filto sucursal
    rst += " And F.id_sucursal =@Sucursal"


    ' This filter uses the claim row's FacturaFirmada column, while the IMG column shown comes
    ' from the evidence table.
    If chkSinImagen.Checked Then
      rst += " and R.FacturaFirmada is null "
    End If
    rst += " order by  id_sucursal, fecha, folio "

    Dim cmd As SqlCommand = New SqlCommand(rst, Glb_cnnServer)
    cmd.Parameters.AddWithValue("@NumeroContrato", NumeroContrato)
    cmd.Parameters.AddWithValue("@Periodo", cmbperiodofactura.Text)
    cmd.Parameters.AddWithValue("@Sucursal", txtSucursalF.Text)
    Dim dr As SqlDataReader = cmd.ExecuteReader()
    Cursor = Cursors.WaitCursor

    dgvFacturasFirmadas.Rows.Clear()
    If dr.HasRows Then
      Do While dr.Read = True
        ' The column order must match the grid. IMG carries the raw image bytes used by the PDF
        ' button and the view click, and "Subir Factura" is the upload button's text.
        dgvFacturasFirmadas.Rows.Add(dr("Factura"), dr("folio"), Format(dr("fecha"), "dd/MM/yyyy"), dr("id_sucursal"), dr("id_cliente"), dr("nomfac"), dr("IMG"), dr("AccionIMG"), "Subir Factura", dr("Periodo"))
        If Trim(dr("AccionIMG")).ToString.ToUpper = "NO IMG" Then
          dgvFacturasFirmadas.Rows(dgvFacturasFirmadas.Rows.Count - 1).DefaultCellStyle.BackColor = Color.WhiteSmoke
          dgvFacturasFirmadas.Rows(dgvFacturasFirmadas.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Red
        Else
          dgvFacturasFirmadas.Rows(dgvFacturasFirmadas.Rows.Count - 1).DefaultCellStyle.BackColor = Color.White
          dgvFacturasFirmadas.Rows(dgvFacturasFirmadas.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkGreen
        End If
      Loop
    End If
    Cursor = Cursors.Default
    dr.Close()
    dr = Nothing
    Exit Sub
Err_listar:
    Cursor = Cursors.Default
    If dr IsNot Nothing Then dr.Close()
    dr = Nothing
    MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenarGridFacturas )")
  End Sub
  ''' <summary>
  ''' CalcularPeriodo advances this date month by month, so after that call it no longer holds the
  ''' contract start.
  ''' </summary>
  Dim fechainicioFacturas As Date
  Dim fechafinFacturas As Date
  ''' <summary>
  ''' Reads the contract's dates; if several rows match, the last one wins. With no match, the old
  ''' values stay, and because the start was already advanced past the end, the period list comes
  ''' out empty.
  ''' </summary>
  Public Sub AsignaFechasPeriodo()
    On Error GoTo Err_listar

    Dim rst As String = ""
    rst = "select fechainicio,fechafin from rbt.RbtRebates where NumeroContrato=@NumeroContrato and id_empresa =@Empresa"

    Dim cmd As SqlCommand = New SqlCommand(rst, Glb_cnnServer)
    cmd.Parameters.AddWithValue("@NumeroContrato", NumeroContrato)
    cmd.Parameters.AddWithValue("@Empresa", Glb_Id_Empresa)
    Dim dr As SqlDataReader = cmd.ExecuteReader()
    Cursor = Cursors.WaitCursor

    If dr.HasRows Then
      Do While dr.Read = True
        fechainicioFacturas = Format(dr("fechainicio"), "dd/MM/yyyy")
        fechafinFacturas = Format(dr("fechafin"), "dd/MM/yyyy")
      Loop
    End If
    ' Runs even when no row was found, so the period list is always rebuilt.
    CalcularPeriodo()
    Cursor = Cursors.Default
    dr.Close()
    dr = Nothing
    Exit Sub
Err_listar:
    Cursor = Cursors.Default
    If dr IsNot Nothing Then dr.Close()
    dr = Nothing
    MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( AsignaFechasPeriodo )")
  End Sub


  ''' <summary>
  ''' Builds one yyyyMM entry per month from start to end. Example: 15/01/2023 to 10/03/2023 gives
  ''' 202301, 202302 and 202303. If the start month is after the end the list stays empty.
  ''' </summary>
  Public Sub CalcularPeriodo()
    ' Selecting index 0 below is what makes RellenarGridFacturas filter by the first period.
    cmbperiodofactura.Items.Clear()
    While New Date(Year(fechainicioFacturas), Month(fechainicioFacturas), 1) <= fechafinFacturas
      cmbperiodofactura.Items.Add(Year(fechainicioFacturas).ToString & Month(fechainicioFacturas).ToString("00"))
      ' AddMonths keeps the day or clamps it (31 Jan becomes 28 or 29 Feb), and the loop compares
      ' first-of-month dates, so no month is skipped.
      fechainicioFacturas = fechainicioFacturas.AddMonths(1)
    End While
    If cmbperiodofactura.Items.Count > 0 Then
      cmbperiodofactura.SelectedIndex = 0
    End If
  End Sub

  Private Sub btnConsltarFacturas_Click(sender As Object, e As EventArgs) Handles btnConsltarFacturas.Click
    RellenarGridFacturas()
  End Sub

  ''' <summary>
  ''' Writes Grid2 to the default sheet (renamed "Detalle") and Grid to an added sheet (renamed
  ''' "Resumen"), with headers in row 1 and data from row 2. A cell with no value throws in ToString
  ''' and ends in the outer message box.
  ''' </summary>
  Public Sub Exporta_a_Excel(Grid As DataGridView, Grid2 As DataGridView)
    Try
      Dim EXapp As Excel.Application
      Dim EXLibro As Excel.Workbook
      Dim EXHoja, EXHoja2 As Excel.Worksheet

      Dim missValue As Object = System.Reflection.Missing.Value
      EXapp = New Microsoft.Office.Interop.Excel.Application
      EXLibro = EXapp.Workbooks.Add(missValue)
      ' Relies on the new workbook's default sheet being named "Hoja1".
      EXHoja = EXLibro.Sheets("Hoja1")
      Dim j As Integer
      Dim i As Integer
      For j = 0 To Grid2.RowCount - 1
        For i = 0 To Grid2.ColumnCount - 1
          Dim columns = Grid2.Columns.Count
          For k = 1 To columns
            EXHoja.Cells(1, k) = Grid2.Columns(k - 1).HeaderText
            EXHoja.Cells(j + 2, i + 1) = Grid2(i, j).Value.ToString()

          Next
        Next
      Next
      EXHoja2 = EXLibro.Worksheets.Add()
      For j = 0 To Grid.RowCount - 1
        For i = 0 To Grid.ColumnCount - 1
          Dim columns = Grid.Columns.Count
          For k = 1 To columns
            EXHoja2.Cells(1, k) = Grid.Columns(k - 1).HeaderText
            EXHoja2.Cells(j + 2, i + 1) = Grid(i, j).Value.ToString()
          Next
        Next
      Next

      EXHoja.Columns.AutoFit()
      EXHoja2.Columns.AutoFit()

      ' Bolds header cells A to O, which covers up to 15 columns.
      Dim Rn1 As Excel.Range = EXHoja.Range("A1", "O1")
      Dim Rn2 As Excel.Range = EXHoja2.Range("A1", "O1")
      Rn1.Columns.Font.Bold = True
      Rn2.Columns.Font.Bold = True

      EXHoja.Name = "Detalle"
      EXHoja2.Name = "Resumen"

      Dim orgzFile As New SaveFileDialog
      orgzFile.Filter = "Excel Workbook|*.xls|Excel Workbook 2011|*.xlsx"
      orgzFile.Title = "Save Excel File"
      orgzFile.FileName = "Export " & Now.ToShortDateString & ".xlsx"
      ' On cancel, the workbook is closed without saving and Excel quits.
      If orgzFile.ShowDialog() <> DialogResult.OK Then
        EXLibro.Close(False)
        EXapp.Quit()
        Exit Sub
      End If
      orgzFile.InitialDirectory = "C:/"

      If Not orgzFile.FileName = "" Then
        ' OpenFile creates or opens the chosen file and closes it at once.
        orgzFile.OpenFile.Close()
      End If

      Dim strFileName As String = orgzFile.FileName
      Try
        ' Checks that the path can be written; if not, the export ends without a message.
        System.IO.File.OpenWrite(strFileName).Close()
      Catch ex As Exception
        Exit Sub
      End Try

      ' The placeholder is deleted so SaveAs writes a new file.
      If System.IO.File.Exists(strFileName) Then
        System.IO.File.Delete(strFileName)
      End If
      EXLibro.SaveAs(strFileName, missValue, missValue, missValue, missValue, missValue, Excel.XlSaveAsAccessMode.xlNoChange, missValue, missValue, missValue, missValue, missValue)

      ' Reopens the saved file and makes Excel visible so the user sees the result.
      EXapp.Workbooks.Open(strFileName)
      EXapp.Visible = True
    Catch ex As Exception
      MsgBox(ex.ToString)
    End Try
  End Sub

  ''' <summary>
  ''' Releases one interop object. Because obj is ByVal, setting it to Nothing clears only the local
  ''' copy.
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
  ''' For each invoice row with an image, writes its bytes to
  ''' Documents\Rebates\contract\period\&lt;ColCliente value&gt;\&lt;invoice&gt;.JPG, creating
  ''' folders as needed. Rows whose image is DBNull are skipped.
  ''' </summary>
  Private Sub btnPdf_Click(sender As Object, e As EventArgs) Handles btnPdf.Click

    Dim Imagen As String = ""
    Dim NombreSucursal As String = ""
    Dim PrefijoFactura As String = ""
    Dim rutasImagen As New List(Of String)()
    Dim directorioSalida As String
    For Each fila In dgvFacturasFirmadas.Rows
      ' The folder name is taken from the ColCliente cell.
      NombreSucursal = fila.Cells("ColCliente").Value
      PrefijoFactura = fila.Cells("ColFactura").Value


      'Ruta es el directorio en Documentos donde se guarda la imagen (Rebates\Contrato\Periodo\Sucursal\Factura.JPG)
      Dim Ruta = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
      Ruta = Path.Combine(Ruta, "Rebates", NumeroContrato, cmbperiodofactura.Text, NombreSucursal)

      'Guardamos la imagen  en el disco local  
      Imagen = Path.Combine(Ruta, PrefijoFactura + ".JPG")
      'guardamos la imagen en el disco local 
      If IsDBNull(fila.Cells("ColImg").Value) Then Continue For
      Dim foto() As Byte = fila.Cells("ColImg").Value

      If Not System.IO.Directory.Exists(Ruta) Then
        System.IO.Directory.CreateDirectory(Ruta)
      End If

      ' WriteAllBytes is called with append set to True, so an existing file is deleted first to
      ' avoid appending to old bytes.
      If My.Computer.FileSystem.FileExists(Imagen) Then
        My.Computer.FileSystem.DeleteFile(Imagen)
        My.Computer.FileSystem.WriteAllBytes(Imagen, foto, True)
        rutasImagen.Add(Imagen)
      Else
        'Guardamos la imagen 
        My.Computer.FileSystem.WriteAllBytes(Imagen, foto, True)
        rutasImagen.Add(Imagen)
      End If
    Next
    directorioSalida = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
    directorioSalida = Path.Combine(directorioSalida, "Rebates", NumeroContrato, cmbperiodofactura.Text)
    rutasImagen.ToArray()
    MsgBox("Se Genero el archivo PDF para el Rebate " & NumeroContrato, MsgBoxStyle.Information, "Informacion")

  End Sub

  ''' <summary>
  ''' Handles two button columns: ColSubirImg uploads a chosen picture for the row's invoice, and
  ''' ColVerIMG writes the stored image to a file and opens it.
  ''' </summary>
  Private Sub dgvFacturasFirmadas_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFacturasFirmadas.CellClick
    Dim RowIn As Integer = e.RowIndex
    ' A negative RowIndex or ColumnIndex means a header click and is ignored.
    If RowIn < 0 Or e.ColumnIndex < 0 Then Exit Sub

    Cursor = Cursors.WaitCursor

    If dgvFacturasFirmadas.Columns(e.ColumnIndex).Name.Trim = "ColSubirImg" Then
      Dim OpenFD As New OpenFileDialog
      OpenFD.Filter = "Imagen |*.jpg;*.jpeg;*.png;"
      If OpenFD.ShowDialog() = DialogResult.OK Then
        Dim imgAnterior As Image = imgFactura.Image
        ' Reading the bytes into a MemoryStream keeps the chosen file unlocked. The old image is
        ' disposed only after the new one is shown.
        imgFactura.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(OpenFD.FileName)))
        If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
        imgFactura.SizeMode = PictureBoxSizeMode.StretchImage

        'guarda imagen caluclado 
        Dim contrato As String = NumeroContrato
        Dim factura As String = dgvFacturasFirmadas.Rows(RowIn).Cells("ColFactura").Value
        ' ColPeriodoF holds the yyyyMM text, which is converted here to an Integer.
        Dim periDoF As Integer = dgvFacturasFirmadas.Rows(RowIn).Cells("ColPeriodoF").Value
        ' The bytes come from the picture box, are stored under contract, invoice and period, and
        ' the grid reload then shows the row as 'VER IMG'.
        Dim imgSubir() As Byte = DameFoto(imgFactura)
        Conexiones.RBT_Actualiza_Img_Facturas(contrato, factura, periDoF, imgSubir)
        RellenarGridFacturas()
      End If
    End If

    If dgvFacturasFirmadas.Columns(e.ColumnIndex).Name.Trim = "ColVerIMG" Then
      Dim facturaFirmada As String
      ' Uses CurrentCell's row, which a click has already moved to RowIn.
      facturaFirmada = dgvFacturasFirmadas.Rows(dgvFacturasFirmadas.CurrentCell.RowIndex).Cells("ColVerIMG").Value.ToString

      Dim Ruta = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)

      If facturaFirmada = "VER IMG" Then
        Dim NuevaRuta As String
        ' Each view overwrites the same Factura.JPG in Documents; it is deleted first because
        ' WriteAllBytes appends.
        NuevaRuta = Path.Combine(Ruta, "Factura.JPG")
        Dim foto() As Byte = dgvFacturasFirmadas.Rows(dgvFacturasFirmadas.CurrentCell.RowIndex).Cells("ColImg").Value
        If My.Computer.FileSystem.FileExists(NuevaRuta) Then
          My.Computer.FileSystem.DeleteFile(NuevaRuta)
          My.Computer.FileSystem.WriteAllBytes(NuevaRuta, foto, True)
          AbrirEnNavegador(NuevaRuta)
        Else
          'Guardamos la imagen 
          My.Computer.FileSystem.WriteAllBytes(NuevaRuta, foto, True)
          AbrirEnNavegador(NuevaRuta)
        End If
      End If
    End If

    Cursor = Cursors.Default
  End Sub

  ''' <summary>
  ''' Opens the file with the helper. A Win32Exception shows its message only for that one error
  ''' code; other Win32 errors pass silently.
  ''' </summary>
  Public Sub AbrirEnNavegador(ByVal target As String)
    Try
      NetFunciones.AbrirConAplicacion(target)
    Catch ex As System.ComponentModel.Win32Exception
      ' Link For Win10 & Win7 users Error.
      If ex.ErrorCode = -2147467259 Then MessageBox.Show(ex.Message)
    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' 0 shows the contract list and 4 shows the invoices tab; any other value changes nothing. Tabs
  ''' are shown or hidden by setting their Parent.
  ''' </summary>
  Public Sub ResetTABS(ByVal iOpc As Integer)
    If iOpc = 0 Then
      Acciones(1)
      TabFacturasFirmadas.Parent = Nothing
      TabGeneral.Parent = SSTAB
    ElseIf iOpc = 4 Then
      Acciones(2)

      TabGeneral.Parent = Nothing
      ' The invoices tab leaves too, so that it is added to an empty control: Mono's
      ' TabControl shows such a page, but not one that only moves into the selected index.
      TabFacturasFirmadas.Parent = Nothing
      TabFacturasFirmadas.Parent = SSTAB
    End If
  End Sub
  Private Sub frmAbcRebates_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
    ' Keeps the tab control filling the height below the query panel, leaving a 40-pixel margin.
    SSTAB.Height = Me.Height - pnlConsultas.Height - 40
  End Sub

  Private Sub dgvRebates_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRebates.CellContentClick

  End Sub

  Private Sub dgvFacturasFirmadas_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFacturasFirmadas.CellContentClick

  End Sub
End Class
