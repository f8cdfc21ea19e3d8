''' <summary>
''' Builds a printable HTML quotation or sales order from two DataTables and opens it with the
''' desktop's default HTML handler. GenerarReporte copies fixed column positions from the first
''' header row and the first detail row into the private string fields. It also captures the print
''' date and time, converts the header's image bytes to base64, normalizes the document type and
''' then calls ArmaReporte. ArmaReporte reads those fields, adds one table row per detail row, and
''' writes the page to a temp file before launching it. The fields are set only by GenerarReporte,
''' so ArmaReporte depends on running after it on the same instance, while Html and CssTexto escape
''' values for the HTML body and for quoted CSS strings.
''' </summary>
Public Class Cotizaciones_Web

    ''' <summary>
    ''' The fields hold one report's values as display text; GenerarReporte fills them and
    ''' ArmaReporte reads them, so a second GenerarReporte call on the same instance overwrites
    ''' every one of them.
    ''' </summary>
    Private RFC_Emp As String
    Private RFC_Cli As String
    Private Detalle1 As String
    Private Detalle2 As String

    Private TipoDocto As String
    Private Folio As String
    Private Fecha As String
    Private Movimiento As String
    Private IdCliente As String
    Private Cliente As String
    Private Direccion As String
    Private Colonia As String
    Private Ciudad As String
    Private Estado As String
    Private Pais As String
    Private Cp As String
    Private Moenda As String
    Private tipoCredito As String
    Private Plazo As String
    Private Concepto As String
    Private idVendedor As String
    Private Vendedor As String
    Private Observaciones As String

    Private FechaImp As String
    Private HoraImp As String

    Private Subtotoal As String
    Private Impuestos As String
    Private Descuentos As String
    Private Total As String

    ''' <summary>
    ''' Both tables need at least one row: row 0 of cabeceras supplies every header field and row 0
    ''' of dtDetalle supplies the totals and notes, so an empty table throws here before any HTML is
    ''' built. Columns are addressed by fixed ordinal, so the source's column order must match these
    ''' positions.
    ''' </summary>
    Public Sub GenerarReporte(ByVal cabeceras As DataTable, ByVal dtDetalle As DataTable)
        ' Header columns 1, 3, 13, 21 and 24 are never read.
        RFC_Emp = cabeceras.AsEnumerable()(0).Item(2).ToString
        RFC_Cli = cabeceras.AsEnumerable()(0).Item(19).ToString
        Detalle1 = cabeceras.AsEnumerable()(0).Item(4).ToString
        Detalle2 = cabeceras.AsEnumerable()(0).Item(5).ToString

        TipoDocto = cabeceras.AsEnumerable()(0).Item(6).ToString
        Folio = cabeceras.AsEnumerable()(0).Item(7).ToString
        Fecha = cabeceras.AsEnumerable()(0).Item(8).ToString
        Movimiento = cabeceras.AsEnumerable()(0).Item(9).ToString
        IdCliente = cabeceras.AsEnumerable()(0).Item(10).ToString
        Cliente = cabeceras.AsEnumerable()(0).Item(11).ToString
        Direccion = cabeceras.AsEnumerable()(0).Item(12).ToString
        Colonia = cabeceras.AsEnumerable()(0).Item(14).ToString
        Ciudad = cabeceras.AsEnumerable()(0).Item(15).ToString
        Estado = cabeceras.AsEnumerable()(0).Item(16).ToString
        Pais = cabeceras.AsEnumerable()(0).Item(17).ToString
        Cp = cabeceras.AsEnumerable()(0).Item(18).ToString
        Moenda = cabeceras.AsEnumerable()(0).Item(20).ToString
        tipoCredito = cabeceras.AsEnumerable()(0).Item(22).ToString
        Plazo = cabeceras.AsEnumerable()(0).Item(23).ToString
        Concepto = cabeceras.AsEnumerable()(0).Item(25).ToString
        idVendedor = cabeceras.AsEnumerable()(0).Item(26).ToString
        Vendedor = cabeceras.AsEnumerable()(0).Item(27).ToString

        ' Date and time are captured once here, so the values repeated in the bottom-left and
        ' bottom-right page margins are the same on every printed page.
        FechaImp = Date.Now.ToString("dd/MM/yyyy")
        ' hh is the 12-hour clock and tt the current culture's AM/PM designator; lowering turns,
        ' for example, 03:45 PM into 03:45 pm.
        HoraImp = Date.Now.ToString("hh:mm tt").ToLower()

        ' Totals and observations are read from the first detail row only; the same columns in
        ' later rows are never used.
        Subtotoal = dtDetalle.AsEnumerable()(0).Item(11).ToString
        Impuestos = dtDetalle.AsEnumerable()(0).Item(12).ToString
        Descuentos = dtDetalle.AsEnumerable()(0).Item(13).ToString
        Total = dtDetalle.AsEnumerable()(0).Item(14).ToString
        Observaciones = dtDetalle.AsEnumerable()(0).Item(19).ToString

        ' Column 0 of the header row must hold a byte array; the resulting base64 text is embedded
        ' twice in ArmaReporte as a PNG data URI, once as the faded watermark and once as the
        ' logo, so the page needs no separate image file.
        Dim base64String As String = System.Convert.ToBase64String(cabeceras.AsEnumerable()(0).Item(0))

        ' Lowering first makes the result independent of input case: COTIZACION and cotizacion
        ' both become Cotizacion, which the exact, case-sensitive comparison below then maps to
        ' the accented display title.
        TipoDocto = StrConv(TipoDocto.ToLower, vbProperCase)

        If TipoDocto = "Cotizacion" Then
            TipoDocto = " Cotización"
        End If

        If TipoDocto = "Pedido_Vta" Then
            TipoDocto = "Pedido de Ventas"
        End If

        ArmaReporte(dtDetalle, base64String)
    End Sub

    ''' <summary>
    ''' Errors while writing or opening the file are caught and shown in a message box, but
    ''' conversion errors in the concatenation above the Try propagate to the caller.
    ''' </summary>
    Private Sub ArmaReporte(ByVal dtDetalle As DataTable, ByVal base64String As String)
        Dim strHTML As String

        ' The stylesheet uses CSS paged-media margin boxes: the top margin shows the document
        ' type, and the bottom margin shows page x of y through the page and pages counters, plus
        ' the print date and time. print-color-adjust: exact asks the browser to print the light
        ' blue backgrounds it would otherwise drop. The document type passes through CssTexto
        ' because it sits inside a quoted CSS string, while body text passes through Html.
        strHTML = "
            <!DOCTYPE html>
<html lang='es'>
<head>
  <meta charset='UTF-8'>
  <title>" & Html(TipoDocto) & " " & Html(Folio) & "</title>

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
      position: absolute;
      top: 60%;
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

    @page {
      
       margin: 1cm 1cm 1cm 1cm;  

       @top-center {
        content: '" & CssTexto(TipoDocto) & "';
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
        content: '" & FechaImp & "';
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
        content: '" & HoraImp & "';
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
        "

        ' The watermark is absolutely positioned 60% down and 50% across, then shifted back by
        ' half its own size so it is centred on that point, and drawn at 15% opacity under the
        ' content blocks, which sit at z-index 1.
        strHTML = strHTML & String.Format("
    <div class='marca-agua'>
      <img src=""data:image/png;base64,{0}"" alt='Marca de agua'>
    </div> ", base64String)


        ' Doubled quotes inside the VB literal become the attribute's double quotes; the same
        ' image as the watermark is reused as the 90px-high logo.
        strHTML = strHTML & String.Format("
    <div class='header'>
      <div class='logo'>
        <img src=""data:image/png;base64,{0}"" alt='LOGO'>
      </div>", base64String)

        ' Every data value goes through Html, so characters such as < or & in names or addresses
        ' render as text rather than markup. The purchase order number (OC) is read straight from
        ' column 18 of the first detail row instead of from a field.
        strHTML = strHTML & "
      <div class='empresa'>
        <strong>" & Html(RFC_Emp) & "</strong><br>
        " & Html(Detalle1) & "<br>
        " & Html(Detalle2) & "
      </div>
    </div>

    <!-- Franja azul clara debajo de la dirección -->
    <div class='barra-superior-azul'></div>

    <div class='title'>
      " & Html(TipoDocto) & " " & Html(Folio) & "
    </div>

    <table class='info-table'>
      <tr>
        <td>
          <u><strong>Movimiento:</strong></u> " & Html(Movimiento) & "<br>
          <u><strong>Cliente #:</strong></u> " & Html(IdCliente) & "
          &nbsp;&nbsp;
          <u><strong>RFC:</strong></u> " & Html(RFC_Cli) & " <br>
          <u><strong>Nombre:</strong></u> " & Html(Cliente) & "<br>
          <u><strong>Dirección:</strong></u> " & Html(Direccion) & " <br>
          " & Html(Colonia) & ", " & Html(Ciudad) & ", " & Html(Estado) & ", " & Html(Pais) & ", " & Html(Cp) & "<br>
          <u><strong> Observaciones: :</strong></u> " & Html(Observaciones) & "
        </td>
        <td>
          <u><strong>Fecha:</strong></u> " & Html(Fecha) & " <br>
          <strong>" & Html(tipoCredito) & "</strong>
           &nbsp;&nbsp;
          <u><strong>Días:</strong></u> " & Html(Plazo) & " <br>
          <u><strong>Concepto:</strong></u> " & Html(Concepto) & " <br>
          <u><strong>Vendedor:</strong></u> " & Html(idVendedor) & "<br>
          " & Html(Vendedor) & "<br>
          <u><strong>OC:</strong> </u> " & Html(dtDetalle.Rows.Item(0).Item(18).ToString) & "
        </td>
      </tr>
    </table>

    <table class='main-table'>
      <thead>
        <tr>
          <th>Artículo</th>
          <th>Descripción</th>
          <th>U.M.</th>
          <th>Cant.</th>
          <th>Precio</th>
          <th>Dscto.</th>
          <th>Importe</th>
        </tr>
      </thead>
        <tbody> "

        ' Each detail row becomes one table row; with no rows, the body gets a single blank cell
        ' spanning all seven columns so the table still has a row under its header.
        If dtDetalle.Rows.Count > 0 Then
            For Each row As DataRow In dtDetalle.Rows
                ' Inicia la fila
                strHTML = strHTML & "<tr>" & vbCrLf

                ' Columns 1 to 3 are text and are escaped; the numeric columns go through
                ' Convert.ToDecimal, which throws on DBNull or non-numeric text, and because this
                ' loop is outside the Try such a row aborts the report.
                strHTML = strHTML & "  <td>" & Html(row.Item(1).ToString()) & "</td>" & vbCrLf
                strHTML = strHTML & "  <td>" & Html(row.Item(2).ToString()) & "</td>" & vbCrLf
                strHTML = strHTML & "  <td>" & Html(row.Item(3).ToString()) & "</td>" & vbCrLf
                ' N2 gives two decimals with the current culture's group separator, e.g. 1234.5
                ' becomes 1,234.50 under a culture that groups with commas.
                strHTML = strHTML & "  <td>" & Convert.ToDecimal(row(4)).ToString("N2") & "</td>" & vbCrLf
                strHTML = strHTML & "  <td>" & Convert.ToDecimal(row(5)).ToString("N2") & "</td>" & vbCrLf
                ' Column 9 is written before column 6 so the cells line up with the Dscto. and
                ' Importe headers.
                strHTML = strHTML & "  <td>" & Convert.ToDecimal(row(9)).ToString("N2") & "</td>" & vbCrLf
                strHTML = strHTML & "  <td>" & Convert.ToDecimal(row(6)).ToString("N2") & "</td>" & vbCrLf
                ' Cierra la fila
                strHTML = strHTML & "</tr>" & vbCrLf
            Next
        Else
            ' Si no hay filas, agregamos una fila vacía
            strHTML = strHTML & "<tr>" & vbCrLf
            strHTML = strHTML & "  <td colspan='7'>&nbsp;</td>" & vbCrLf ' Fila vacía con colspan
            strHTML = strHTML & "</tr>" & vbCrLf
        End If

        ' The totals are stored as strings and parsed back with Convert.ToDecimal under the
        ' current culture before N2 formatting, so they must be numeric text; an empty string
        ' throws a FormatException.
        strHTML = strHTML & "
      </tbody>
    </table>


    <table class='summary-table'>
      <tr>
        <td><u><strong>Subtotal:</strong></u></td>
        <td>$" & Convert.ToDecimal(Subtotoal).ToString("N2") & "</td>
      </tr>
      <tr>
        <td><u><strong>Impuestos:</strong></u></td>
        <td>$" & Convert.ToDecimal(Impuestos).ToString("N2") & "</td>
      </tr>
      <tr>
        <td><u><strong>Descuento:</strong></u></td>
        <td>$" & Convert.ToDecimal(Descuentos).ToString("N2") & "</td>
      </tr>
      <tr>
        <td><u><strong>Total:</strong></u></td>
        <td><strong>$" & Convert.ToDecimal(Total).ToString("N2") & "</strong></td>
      </tr>
    </table>

    <div class='notes' >
      <p>*Precios de " & Html(tipoCredito) & " en moneda ( " & Html(Moenda) & " )</p>
      <p>*Sujetos a cambio sin previo aviso</p>
      <p>*Tiempo de entrega Sujeto a Disponibilidad <br><br>
      &nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;
      &nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;
      &nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;
      &nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;
      &nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;
      0.00 Días Hábiles</p><br>

      <div class='barra-inferior_dos'>
        <p>* Esta " & Html(TipoDocto) & " ampara lo arriba descrito con una caducidad de 8 días posteriores a su fecha generada</p>
      </div>

     </div>

  </div>


</body>
</html>

"

        Try
            ' The file name is fixed, so each report overwrites the previous one in the user's
            ' temp folder.
            Dim tempPath As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "temp_vbnet.html")
            ' Encoding.UTF8 writes a byte order mark, which together with the meta charset keeps
            ' accented text such as Días intact when the browser reads the file.
            IO.File.WriteAllText(tempPath, strHTML, System.Text.Encoding.UTF8)

            ' A document path opens with the program the desktop associates with .html.
            NetFunciones.AbrirConAplicacion(tempPath)

        Catch ex As Exception
            ' The message uses the already normalized document type, so the user sees the same
            ' title the page would have shown.
            MessageBox.Show("Error al generar la " & TipoDocto & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Used for element content and single-quoted attributes; WebUtility.HtmlEncode escapes &lt;,
    ''' &gt;, &amp;, and both double and single quotes.
    ''' </summary>
    Private Shared Function Html(ByVal texto As String) As String
        Return System.Net.WebUtility.HtmlEncode(texto)
    End Function

    Private Shared Function CssTexto(ByVal texto As String) As String
        ' A CSS escape is a backslash, a hex code and a terminating space the parser consumes,
        ' e.g. O'Brien becomes O\27 Brien. The backslash is replaced first because doing it later
        ' would double the backslashes the other replacements insert. Quotes and line breaks are
        ' escaped because a raw one would end or break the quoted content string.
        If texto Is Nothing Then Return String.Empty
        Return texto.Replace("\", "\5C ").Replace("'", "\27 ").Replace("""", "\22 ").Replace("<", "\3C ").Replace(vbCr, "\D ").Replace(vbLf, "\A ")
    End Function


End Class
