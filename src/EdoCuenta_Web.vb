' Builds a customer account-statement page as HTML from a header DataTable and a detail DataTable,
' then either opens it from a temporary file or prints it to a PDF on the desktop. Each public
' entry point first copies the first header row into the class's private string fields and turns
' the logo bytes into a base64 data URI. The private builders then read those fields while joining
' the page markup, adding one table row per detail row. The opening path writes UTF-8 HTML to the
' temp folder and hands it to NetFunciones; the PDF path renders the markup in headless Chromium
' through PuppeteerSharp and returns the output path, or "NA" on failure. The builders only read
' the fields, so they must run after the fields are filled, and one instance holds one report's
' data at a time.
Imports System.IO
Imports System.Text
Imports PuppeteerSharp

Public Class EdoCuenta_Web

    ''' <summary>
    ''' Company header fields, filled from the first row of cabeceras by position (columns 0, 1, 3
    ''' and 4) and read only while the markup is built.
    ''' </summary>
    Private Empresa As String
    Private RFC_Empresa As String
    Private Direccion_1 As String
    Private Direccion_2 As String

    ''' <summary>
    ''' Customer fields, taken from columns 5 to 8 of the same header row.
    ''' </summary>
    Private IdCliente As String
    Private RFCCliente As String
    Private NombreCliente As String
    Private Direccion_C As String
    ''' <summary>
    ''' Not taken from the data: it holds the time at which the entry point ran.
    ''' </summary>
    Private FechaConsulta As String

    ''' <summary>
    ''' Balance fields (columns 11 to 13) and credit days (column 10) are inserted as the text the
    ''' DataTable returns, so any currency or percent formatting must already be in the source
    ''' values.
    ''' </summary>
    Private SaldoTotal As String
    Private DiasCredito As String
    Private SaldoVencido As String
    Private SaldoVencidoPor As String

    ''' <summary>
    ''' Caller-supplied date text placed inside both balance labels, for example after "Saldo total
    ''' vencido al "; it is not parsed or checked.
    ''' </summary>
    Private FechaConsultaString As String

    ''' <summary>
    ''' Fills every field from the first header row, then builds and opens the HTML page. Errors
    ''' while opening are shown in a message box by ArmaReporte instead of being raised, but errors
    ''' while reading cabeceras reach the caller.
    ''' </summary>
    Public Sub GenerarReporte(cabeceras As DataTable, dtDetalle As DataTable, fechaString As String)

        FechaConsultaString = fechaString
        Empresa = cabeceras(0)(0).ToString
        RFC_Empresa = cabeceras(0)(1).ToString
        Direccion_1 = cabeceras(0)(3).ToString
        Direccion_2 = cabeceras(0)(4).ToString

        IdCliente = cabeceras(0)(5).ToString
        RFCCliente = cabeceras(0)(6).ToString
        NombreCliente = cabeceras(0)(7).ToString
        Direccion_C = cabeceras(0)(8).ToString

        ' Uses a 12-hour hh and the culture's AM/PM designator from tt, lowercased; the date
        ' separator also follows the current culture.
        FechaConsulta = DateTime.Now().ToString("dd/MM/yyyy hh:mm tt").ToLower

        DiasCredito = cabeceras(0)(10).ToString

        SaldoTotal = cabeceras(0)(11).ToString
        SaldoVencido = cabeceras(0)(12).ToString
        SaldoVencidoPor = cabeceras(0)(13).ToString

        ' The logo is the one column read by name, while the others use positions. A DBNull logo
        ' fails the Byte() cast, and nothing here catches that exception.
        Dim imgStr = Convert.ToBase64String(CType(cabeceras(0)("Logo"), Byte()))
        ' The same URI feeds both the watermark and the header logo images.
        Dim imgSrc = "data:image/bmp;base64," & imgStr

        ArmaReporte(dtDetalle, imgSrc)


    End Sub
    ''' <summary>
    ''' Loads the fields exactly as GenerarReporte does, line for line, so a change to the column
    ''' mapping has to be made in both. Returns the path from GenerarPdfConPuppeteer, or "NA" when
    ''' the PDF step failed.
    ''' </summary>
    Public Function GenerarReporteRetorno(cabeceras As DataTable, dtDetalle As DataTable, fechaString As String) As String

        FechaConsultaString = fechaString
        Empresa = cabeceras(0)(0).ToString
        RFC_Empresa = cabeceras(0)(1).ToString
        Direccion_1 = cabeceras(0)(3).ToString
        Direccion_2 = cabeceras(0)(4).ToString

        IdCliente = cabeceras(0)(5).ToString
        RFCCliente = cabeceras(0)(6).ToString
        NombreCliente = cabeceras(0)(7).ToString
        Direccion_C = cabeceras(0)(8).ToString

        FechaConsulta = DateTime.Now().ToString("dd/MM/yyyy hh:mm tt").ToLower

        DiasCredito = cabeceras(0)(10).ToString

        SaldoTotal = cabeceras(0)(11).ToString
        SaldoVencido = cabeceras(0)(12).ToString
        SaldoVencidoPor = cabeceras(0)(13).ToString

        Dim imgStr = Convert.ToBase64String(CType(cabeceras(0)("Logo"), Byte()))
        Dim imgSrc = "data:image/bmp;base64," & imgStr

        Return ArmaReporteRetorno(dtDetalle, imgSrc)

    End Function


    ''' <summary>
    ''' Builds the full page and shows it. Its markup matches ArmaReporteRetorno, so layout edits
    ''' have to be repeated there.
    ''' </summary>
    Private Sub ArmaReporte(dtDetalle As DataTable, imgSrc As String)

        ' The template opens the page and stops inside tbody so that rows can be appended. It
        ' reads Date.Now twice more for the footer date and time boxes, so these can differ
        ' slightly from FechaConsulta. Page numbering relies on counter(page) and counter(pages)
        ' in @page margin boxes, and print-color-adjust keeps background colours when printed.
        Dim html As String = "
<!DOCTYPE html>
<html lang='es'>
<head>
  <meta charset='UTF-8'>
  <title> Estado de cuenta</title>

  <style>

    body {
      font-family: Arial, sans-serif;
      font-size: 12px;
      margin: 0;
      padding: 0;
      color: #000;
      position: relative;
      display: flex;
      justify-content: center;
    }

    .container {
      width: 19.4cm; 
      max-width: 19.4cm;
      min-width: 14.8cm; 
      margin: 0 auto;
      padding: 10px;
      box-sizing: border-box;
    }

    .marca-agua {
      position: fixed;
      top: 50%;
      left: 50%;
      transform: translate(-50%, -50%);
      z-index: 0;
      opacity: 0.15;
      height: 375px;
      width: auto;
    }

    .marca-agua img {
      width: auto;
      height: 100%;
    }

    .barra-superior-azul {
      background-color: #c5dff5;
      height: 20px;
      width: 100%;
      -webkit-print-color-adjust: exact;
      print-color-adjust: exact;
      background-color: #c5dff5;
    }

    .barra-inferior_dos {
      font-size: 11px;
      bottom: 60px; 
      width: 19.4cm;
      display: flex;
      justify-content: space-between;
      padding: 5px 0px;
      box-sizing: border-box;
      height: 30px; 
      z-index: 11; 
      -webkit-print-color-adjust: exact;
      print-color-adjust: exact;
    }

    .header {
      display: flex;
      justify-content: space-between;
      align-items: center;
      padding: 20px 2px 5px;
      position: relative;
      z-index: 1;
    }

    .logo img {
      height: 90px;
    }

    .empresa {
      text-align: right;
      font-size: 14px;
    }

    .title {
      text-align: right;
      font-weight: bold;
      font-size: 16px;
      padding: 10px 30px 0;
      position: relative;
      z-index: 1;
    }

    .info-table,
    .main-table,
    .summary-table {
      position: relative;
      z-index: 1;
    }

    .info-table {
      width: 100%;
      border-collapse: collapse;
      margin-top: 5px;
      font-size: 12px;
    }

    .info-table td {
      padding: 4px 8px;
      vertical-align: top;
      line-height: 1.6;
    }

    .info-table td:first-child {
      width: 50%;
    }

    .main-table {
      width: 100%;
      border-collapse: collapse;
      margin-top: 15px;
      font-size: 11px;

    }

    .main-table th, .main-table td {
      border: 1px solid #000;
      padding: 6px;
      text-align: left;
      border: none;
    }
    .main-table tr {
      border-bottom: 1px solid blue;
      page-break-inside: avoid;
    }

    .main-table th {
      border-bottom: 2px solid blue; 
    }

    .summary-table {
      width: 100%;
      margin-top: 10px;
      font-size: 11px;
      border-collapse: collapse;
    }

    .summary-table td {
      padding: 4px 8px;
      text-align: right;
    }

    .summary-table tr td:first-child {
      width: 85%;
      text-align: right;
    }

    .notes {
      margin-top: 10px;
      font-size: 13px;
      padding: -0 13px;
      position: relative;
      z-index: 1;
      font-weight: bold;
      line-height: 0.8;
    }

    .rojo {
      color: red;
      font-weight: bold;
    }

    @page {
      
       margin: 1cm 1cm 1cm 1cm;  

       @top-center {
        content: ' Estado de cuenta ';
        background-color: #c5dff5;
        color: #000;
        font-size: 11px;
        bottom: 0;
        display: flex;
        justify-content: space-between;
        padding: 5px 10px;
        box-sizing: border-box;
        height: 20px;
        width: 696px;
        -webkit-print-color-adjust: exact;
        print-color-adjust: exact;
        background-color: #c5dff5;
        background-image: linear-gradient(#c5dff5, #c5dff5);

      }

      @bottom-center {
        content: 'Página ' counter(page) ' de ' counter(pages);
        background-color: #c5dff5;
        color: #000;
        font-size: 11px;
        bottom: 0;
        display: flex;
        justify-content: space-between;
        padding: 5px 20px;
        box-sizing: border-box;
        height: 20px;
        width: 290px;
        -webkit-print-color-adjust: exact;
        print-color-adjust: exact;
        background-color: #c5dff5;
        background-image: linear-gradient(#c5dff5, #c5dff5);

      }
      @bottom-left {
        content: '" & Date.Now.ToString("dd/MM/yyyy") & "';
        background-color: #c5dff5;
        font-size: 11px;
        justify-content: space-between;
        padding: 5px 20px;
        box-sizing: border-box;
        height: 20px;
        width: 237px;
        margin-left: 23px;
        -webkit-print-color-adjust: exact;
        print-color-adjust: exact;
        background-color: #c5dff5;
        background-image: linear-gradient(#c5dff5, #c5dff5);

      }
      @bottom-right {
        content: '" & Date.Now.ToString("hh:mm tt").ToLower & "';
        background-color: #c5dff5;
        font-size: 11px;
        bottom: 0;
        justify-content: space-between;
        padding: 5px 20px;
        box-sizing: border-box;
        height: 20px;
        width: 237px;
        margin-right: 22px;
        -webkit-print-color-adjust: exact;
        print-color-adjust: exact;
        background-color: #c5dff5;
        background-image: linear-gradient(#c5dff5, #c5dff5);

      }


    }
  </style>
  
</head>
<body>
  <div class='container'>
        <div class='marca-agua'>
       <img src=" & imgSrc & " alt='Marca de agua'>
    </div> 
    <div class='header'>
        <div class='logo'>
        <img src=" & imgSrc & " alt='LOGO'>
      </div>
      <div class='empresa'>
        <strong>" & Empresa & "   </strong><br>
        " & Direccion_1 & " <br>
        " & Direccion_2 & " 
      </div>
    </div>

    <!-- Franja azul clara debajo de la dirección -->
    <div class='barra-superior-azul'></div>

    <div class='title'>
       Estado de cuenta
    </div>

    <table class='info-table'>
      <tr>
        <td>
          <u><strong>Cliente #:</strong></u> " & IdCliente & " 
          &nbsp;&nbsp;
          <u><strong>RFC:</strong></u> " & RFCCliente & "  <br>
          <u><strong>Nombre:</strong></u> " & NombreCliente & " <br>
          <u><strong>Dirección:</strong></u> " & Direccion_C & "  <br>
          <u><strong>Fecha Consulta:</strong></u> " & FechaConsulta & "  <br>
          <u><strong>Días de crédito:</strong></u> " & DiasCredito & "  <br>
        </td>
        <td style='text-align: right;'>
        <br>
          <u><strong>Saldo total " & FechaConsultaString & ":</strong></u>
          " & SaldoTotal & " 
          <br>
          <u><strong>Saldo total vencido al " & FechaConsultaString & ":</strong></u>
          <strong class='rojo'>" & SaldoVencido & " </strong>
          <br>
          <u><strong>%Saldo Vencido:</strong></u>
          <strong class='rojo'>" & SaldoVencidoPor & " </strong>
        </td>
        
      </tr>
    </table>



    <table class='main-table'>
      <thead>
        <tr>
          <th>Sucursal</th>
          <th>Folio</th>
          <th>Fecha Factura</th>
          <th>Fecha Vencimiento</th>
          <th>Días Vencidos</th>
          <th>Días Cartera</th>
          <th>Saldo a la Fecha</th>
        </tr>
      </thead>
        <tbody> 

"

        ' Filas de la tabla
        If dtDetalle.Rows.Count > 0 Then
            ' Cells are taken by position 0 to 6 to match the seven header columns, so the detail
            ' query must keep that order. Extra columns are ignored, and a row with fewer columns
            ' makes Item throw.
            For Each detalle As DataRow In dtDetalle.Rows
                Dim diasVencidos As Decimal
                ' A failed parse leaves diasVencidos at 0, so text that is not a number never marks
                ' the row red. Parsing uses the current culture.
                Decimal.TryParse(detalle.Item(4).ToString, diasVencidos)

                ' Only the last three cells get the red class, and only for a positive value: "12"
                ' marks them red, while "0" or "-3" leave them plain.
                Dim clase As String = If(diasVencidos > 0, " class='rojo'", "")

                ' Each &= copies the whole string built so far, so build time grows quickly with
                ' many detail rows.
                html &= "<tr>" & vbCrLf
                html &= "  <td>" & detalle.Item(0).ToString & "</td>" & vbCrLf
                html &= "  <td>" & detalle.Item(1).ToString & "</td>" & vbCrLf
                html &= "  <td>" & detalle.Item(2).ToString & "</td>" & vbCrLf
                html &= "  <td>" & detalle.Item(3).ToString & "</td>" & vbCrLf
                html &= "  <td" & clase & ">" & detalle.Item(4).ToString & "</td>" & vbCrLf
                html &= "  <td" & clase & ">" & detalle.Item(5).ToString & "</td>" & vbCrLf
                html &= "  <td" & clase & ">" & detalle.Item(6).ToString & "</td>" & vbCrLf
                html &= "</tr>" & vbCrLf
            Next
        Else
            ' With no detail rows, a single blank cell spanning all seven columns is emitted, so
            ' the table still shows one empty line under its header.
            html &= "<tr>" & vbCrLf
            html &= "  <td colspan='7'>&nbsp;</td>" & vbCrLf
            html &= "</tr>" & vbCrLf
        End If

        ' Closes the tbody, table, container, body and html elements opened by the template, so
        ' these closing tags must stay in step with it.
        html &= "

          
      </tbody>
    </table>





  </div>


</body>
</html>

"
        ' The Try covers only writing and opening the file; failures while building the markup
        ' happen before it.
        Try
            ' Crear ruta temporal
            Dim rutaTemporal As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "temp_vbnet.html")
            ' Encoding.UTF8 writes a byte-order mark, and together with the meta charset this
            ' keeps accented labels such as Dirección readable.
            System.IO.File.WriteAllText(rutaTemporal, html, System.Text.Encoding.UTF8)

            ' Abrir en el navegador predeterminado
            NetFunciones.AbrirConAplicacion(rutaTemporal)
        Catch ex As Exception
            ' The failure is only shown to the user and is not rethrown, so callers of
            ' GenerarReporte cannot tell that the page did not open.
            MessageBox.Show("Error al generar estado de cuenta " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Builds the same page as ArmaReporte but, instead of opening it, passes the markup and the
    ''' customer RFC to the PDF renderer and returns its result.
    ''' </summary>
    Private Function ArmaReporteRetorno(dtDetalle As DataTable, imgSrc As String) As String

        Dim html As String = "
<!DOCTYPE html>
<html lang='es'>
<head>
  <meta charset='UTF-8'>
  <title> Estado de cuenta</title>

  <style>

    body {
      font-family: Arial, sans-serif;
      font-size: 12px;
      margin: 0;
      padding: 0;
      color: #000;
      position: relative;
      display: flex;
      justify-content: center;
    }

    .container {
      width: 19.4cm; 
      max-width: 19.4cm;
      min-width: 14.8cm; 
      margin: 0 auto;
      padding: 10px;
      box-sizing: border-box;
    }

    .marca-agua {
      position: fixed;
      top: 50%;
      left: 50%;
      transform: translate(-50%, -50%);
      z-index: 0;
      opacity: 0.15;
      height: 375px;
      width: auto;
    }

    .marca-agua img {
      width: auto;
      height: 100%;
    }

    .barra-superior-azul {
      background-color: #c5dff5;
      height: 20px;
      width: 100%;
      -webkit-print-color-adjust: exact;
      print-color-adjust: exact;
      background-color: #c5dff5;
    }

    .barra-inferior_dos {
      font-size: 11px;
      bottom: 60px; 
      width: 19.4cm;
      display: flex;
      justify-content: space-between;
      padding: 5px 0px;
      box-sizing: border-box;
      height: 30px; 
      z-index: 11; 
      -webkit-print-color-adjust: exact;
      print-color-adjust: exact;
    }

    .header {
      display: flex;
      justify-content: space-between;
      align-items: center;
      padding: 20px 2px 5px;
      position: relative;
      z-index: 1;
    }

    .logo img {
      height: 90px;
    }

    .empresa {
      text-align: right;
      font-size: 14px;
    }

    .title {
      text-align: right;
      font-weight: bold;
      font-size: 16px;
      padding: 10px 30px 0;
      position: relative;
      z-index: 1;
    }

    .info-table,
    .main-table,
    .summary-table {
      position: relative;
      z-index: 1;
    }

    .info-table {
      width: 100%;
      border-collapse: collapse;
      margin-top: 5px;
      font-size: 12px;
    }

    .info-table td {
      padding: 4px 8px;
      vertical-align: top;
      line-height: 1.6;
    }

    .info-table td:first-child {
      width: 50%;
    }

    .main-table {
      width: 100%;
      border-collapse: collapse;
      margin-top: 15px;
      font-size: 11px;

    }

    .main-table th, .main-table td {
      border: 1px solid #000;
      padding: 6px;
      text-align: left;
      border: none;
    }
    .main-table tr {
      border-bottom: 1px solid blue;
      page-break-inside: avoid;
    }

    .main-table th {
      border-bottom: 2px solid blue; 
    }

    .summary-table {
      width: 100%;
      margin-top: 10px;
      font-size: 11px;
      border-collapse: collapse;
    }

    .summary-table td {
      padding: 4px 8px;
      text-align: right;
    }

    .summary-table tr td:first-child {
      width: 85%;
      text-align: right;
    }

    .notes {
      margin-top: 10px;
      font-size: 13px;
      padding: -0 13px;
      position: relative;
      z-index: 1;
      font-weight: bold;
      line-height: 0.8;
    }

    .rojo {
      color: red;
      font-weight: bold;
    }

    @page {
      
       margin: 1cm 1cm 1cm 1cm;  

       @top-center {
        content: ' Estado de cuenta ';
        background-color: #c5dff5;
        color: #000;
        font-size: 11px;
        bottom: 0;
        display: flex;
        justify-content: space-between;
        padding: 5px 10px;
        box-sizing: border-box;
        height: 20px;
        width: 696px;
        -webkit-print-color-adjust: exact;
        print-color-adjust: exact;
        background-color: #c5dff5;
        background-image: linear-gradient(#c5dff5, #c5dff5);

      }

      @bottom-center {
        content: 'Página ' counter(page) ' de ' counter(pages);
        background-color: #c5dff5;
        color: #000;
        font-size: 11px;
        bottom: 0;
        display: flex;
        justify-content: space-between;
        padding: 5px 20px;
        box-sizing: border-box;
        height: 20px;
        width: 290px;
        -webkit-print-color-adjust: exact;
        print-color-adjust: exact;
        background-color: #c5dff5;
        background-image: linear-gradient(#c5dff5, #c5dff5);

      }
      @bottom-left {
        content: '" & Date.Now.ToString("dd/MM/yyyy") & "';
        background-color: #c5dff5;
        font-size: 11px;
        justify-content: space-between;
        padding: 5px 20px;
        box-sizing: border-box;
        height: 20px;
        width: 237px;
        margin-left: 23px;
        -webkit-print-color-adjust: exact;
        print-color-adjust: exact;
        background-color: #c5dff5;
        background-image: linear-gradient(#c5dff5, #c5dff5);

      }
      @bottom-right {
        content: '" & Date.Now.ToString("hh:mm tt").ToLower & "';
        background-color: #c5dff5;
        font-size: 11px;
        bottom: 0;
        justify-content: space-between;
        padding: 5px 20px;
        box-sizing: border-box;
        height: 20px;
        width: 237px;
        margin-right: 22px;
        -webkit-print-color-adjust: exact;
        print-color-adjust: exact;
        background-color: #c5dff5;
        background-image: linear-gradient(#c5dff5, #c5dff5);

      }


    }
  </style>
  
</head>
<body>
  <div class='container'>
        <div class='marca-agua'>
       <img src=" & imgSrc & " alt='Marca de agua'>
    </div> 
    <div class='header'>
        <div class='logo'>
        <img src=" & imgSrc & " alt='LOGO'>
      </div>
      <div class='empresa'>
        <strong>" & Empresa & "   </strong><br>
        " & Direccion_1 & " <br>
        " & Direccion_2 & " 
      </div>
    </div>

    <!-- Franja azul clara debajo de la dirección -->
    <div class='barra-superior-azul'></div>

    <div class='title'>
       Estado de cuenta
    </div>

    <table class='info-table'>
      <tr>
        <td>
          <u><strong>Cliente #:</strong></u> " & IdCliente & " 
          &nbsp;&nbsp;
          <u><strong>RFC:</strong></u> " & RFCCliente & "  <br>
          <u><strong>Nombre:</strong></u> " & NombreCliente & " <br>
          <u><strong>Dirección:</strong></u> " & Direccion_C & "  <br>
          <u><strong>Fecha Consulta:</strong></u> " & FechaConsulta & "  <br>
          <u><strong>Días de crédito:</strong></u> " & DiasCredito & "  <br>
        </td>
        <td style='text-align: right;'>
        <br>
          <u><strong>Saldo total " & FechaConsultaString & ":</strong></u>
          " & SaldoTotal & " 
          <br>
          <u><strong>Saldo total vencido al " & FechaConsultaString & ":</strong></u>
          <strong class='rojo'>" & SaldoVencido & " </strong>
          <br>
          <u><strong>%Saldo Vencido:</strong></u>
          <strong class='rojo'>" & SaldoVencidoPor & " </strong>
        </td>
        
      </tr>
    </table>



    <table class='main-table'>
      <thead>
        <tr>
          <th>Sucursal</th>
          <th>Folio</th>
          <th>Fecha Factura</th>
          <th>Fecha Vencimiento</th>
          <th>Días Vencidos</th>
          <th>Días Cartera</th>
          <th>Saldo a la Fecha</th>
        </tr>
      </thead>
        <tbody> 

"

        ' Filas de la tabla
        If dtDetalle.Rows.Count > 0 Then
            ' Same row rules as ArmaReporte: cells go by position, and the last three cells turn
            ' red when item 4 parses above zero.
            For Each detalle As DataRow In dtDetalle.Rows
                Dim diasVencidos As Decimal
                Decimal.TryParse(detalle.Item(4).ToString, diasVencidos)
                Dim clase As String = If(diasVencidos > 0, " class='rojo'", "")

                html &= "<tr>" & vbCrLf
                html &= "  <td>" & detalle.Item(0).ToString & "</td>" & vbCrLf
                html &= "  <td>" & detalle.Item(1).ToString & "</td>" & vbCrLf
                html &= "  <td>" & detalle.Item(2).ToString & "</td>" & vbCrLf
                html &= "  <td>" & detalle.Item(3).ToString & "</td>" & vbCrLf
                html &= "  <td" & clase & ">" & detalle.Item(4).ToString & "</td>" & vbCrLf
                html &= "  <td" & clase & ">" & detalle.Item(5).ToString & "</td>" & vbCrLf
                html &= "  <td" & clase & ">" & detalle.Item(6).ToString & "</td>" & vbCrLf
                html &= "</tr>" & vbCrLf
            Next
        Else
            html &= "<tr>" & vbCrLf
            html &= "  <td colspan='7'>&nbsp;</td>" & vbCrLf
            html &= "</tr>" & vbCrLf
        End If

        html &= "

          
      </tbody>
    </table>





  </div>


</body>
</html>

"

        ' RFCCliente is the field set by the entry point and becomes part of the PDF file name.
        Return GenerarPdfConPuppeteer(html, RFCCliente)

    End Function

    ''' <summary>
    ''' Renders the markup to an A4 PDF in headless Chromium and returns the file path. Any
    ''' exception in this method, including download or launch errors, ends in the catch and returns
    ''' "NA".
    ''' </summary>
    Private Function GenerarPdfConPuppeteer(ByVal htmlString As String, RFCCliente As String) As String

        Try

            ' CreateDirectory returns the Desktop folder, creating it if it is missing. The RFC
            ' goes into the name, so ABC010101XYZ gives EdoCuenta_ABC010101XYZ.pdf, and characters
            ' not allowed in file names make the path or write fail.
            Dim rutaSalida As String = Path.Combine(
                Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop)).FullName,
                $"EdoCuenta_{RFCCliente}.pdf")

            ' An earlier PDF for the same RFC is removed first; if that file is locked, Delete
            ' throws and the method returns "NA".
            If File.Exists(rutaSalida) Then
                File.Delete(rutaSalida)
            End If

            ' The Chromium build is pinned to this revision, so GetExecutablePath gives the path
            ' where BrowserFetcher keeps that build.
            Dim revision As String = "131.0.6778.85"
            Dim downloader As New BrowserFetcher()

            Dim chromiumPath As String = downloader.GetExecutablePath(revision)

            ' The first run on a machine downloads the browser. The cursor is reset so the notice
            ' shows a normal pointer, then set to the wait cursor for the download.
            If Not File.Exists(chromiumPath) Then
                Cursor.Current = Cursors.Default
                MessageBox.Show("Se descargaran componentes necesarios. Por favor espera...", "Descargando", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Cursor.Current = Cursors.WaitCursor

                ' GetAwaiter().GetResult() blocks the calling thread until the download finishes;
                ' the path is then looked up again.
                downloader.DownloadAsync(revision).GetAwaiter().GetResult()

                chromiumPath = downloader.GetExecutablePath(revision)
            End If

            ' The Using blocks close the page and the browser process even when rendering throws,
            ' before the catch runs.
            Using browser As IBrowser = Puppeteer.LaunchAsync(
                New LaunchOptions With {
                    .Headless = True,
                    .ExecutablePath = chromiumPath
                }).GetAwaiter().GetResult()

                Using page As IPage = browser.NewPageAsync().GetAwaiter().GetResult()
                    ' The markup is loaded directly with no file behind it; the logo still shows
                    ' because it is embedded as a data URI.
                    page.SetContentAsync(htmlString).GetAwaiter().GetResult()
                    ' Evaluates the page's font-loading promise before printing, so the PDF is not
                    ' produced while fonts are still loading.
                    page.EvaluateExpressionHandleAsync("document.fonts.ready").GetAwaiter().GetResult()
                    ' PrintBackground keeps the light-blue bars, whose colours are backgrounds
                    ' that Chromium otherwise leaves out of PDFs.
                    page.PdfAsync(rutaSalida,
                                  New PdfOptions With {
                                    .Format = PuppeteerSharp.Media.PaperFormat.A4,
                                    .PrintBackground = True
                                }).GetAwaiter().GetResult()
                End Using
            End Using

            Return rutaSalida

        Catch ex As Exception
            MessageBox.Show("Error al generar PDF: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The "NA" value is returned instead of an exception, so callers must compare against
            ' it before using the result as a path.
            Return "NA"
        End Try
    End Function

End Class
