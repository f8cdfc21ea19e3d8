' Builds a printable expense-request page and hands it off to be opened. One query fills local
' variables, and optional HTML rows are built from them. The company logo is scaled and embedded
' as a base64 PNG. The whole document is then written to a timestamped file in the temp folder.
' ImprimirSolicitudGastosHtml drives the flow: it calls LogoEmpresaDataUri for the image, then
' calls LimpiaTemporalesSolicitudGastos just before writing, so older files with the same
' SolGasto_*.html pattern are pruned first. Shared state comes from globals: the connection
' Glb_cnnServer, the company name GLb_NombreEmpresa and the logo bytes GLb_LogoEmpresa.
Imports System.Data.SqlClient
Imports System.Text
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO

Partial Public Class SolicitudDeGastos
    Inherits Form

    '=======================================================================
    ' IMPRESION HTML DE LA SOLICITUD
    ' Arma la solicitud como pagina HTML: logo a la izquierda, el nombre de
    ' la empresa y los campos al lado, las dos cajas de datos, la cuenta
    ' destino si la hay y al final las dos firmas sobre su raya.
    '=======================================================================
    Private Sub ImprimirSolicitudGastosHtml(ByVal Solicitud As String)
        ' Any exception from the query, a value conversion, the logo or the file write lands in
        ' the Catch at the end. That Catch puts the cursor back and reports ex.Message, so no
        ' error escapes this routine.
        Try
            ' No hay nada que imprimir sin un numero de solicitud
            If Trim(Solicitud) = "" Then
                ' Trim runs before the comparison, so a number made only of spaces also counts as
                ' empty. The cursor has not been changed yet at this point, so leaving here needs
                ' no reset.
                MsgBox("Seleccione una solicitud valida.", vbInformation, "Impresion de Solicitud")
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor

            '-----------------------------------------------------------------
            ' Variables donde se vacia el resultado de la consulta. Se
            ' declaran fuera del If para que sigan disponibles al armar el
            ' HTML, una vez que el lector se cerro.
            '-----------------------------------------------------------------
            Dim SucursalSol As String = ""
            Dim SolicitantSol As String = ""
            Dim ConcepSol As String = ""
            Dim ComentSol As String = ""
            Dim MonedaSol As String = ""
            ' Stays 0 unless a row is read, but that case exits before use. The monetary box
            ' always prints this value, formatted with N2.
            Dim MontoSol As Decimal = 0
            Dim FechSol As Date = Date.Now
            Dim Estado As String = ""
            Dim TipGastoSol As String = ""
            Dim Clabe As String = ""
            Dim TitularCta As String = ""
            Dim BancoCta As String = ""
            Dim FSal As String = ""
            Dim FReto As String = ""
            Dim FComp As String = ""
            Dim FEstimada As String = ""
            ' COALESCE in the query turns a null approved amount into 0. The approved-amount row
            ' below only appears when this ends above zero.
            Dim MontoAprobadoSol As Decimal = 0
            ' Set to True only inside the Read branch. It is the single signal that the query
            ' returned a row, checked once the reader is closed.
            Dim SolEncontrada As Boolean = False

            '-----------------------------------------------------------------
            ' Todos los datos se sacan en un solo select. La fecha limite de
            ' comprobacion y la limite estimada las calculan funciones de la
            ' base.
            '-----------------------------------------------------------------
            Dim ordenS As New SqlCommand("SELECT id_sucursal, fecha, solicita, concepto, COALESCE(comentarios,'') comentarios, moneda, monto, COALESCE(estatus,'') estatus, COALESCE(TPO_GASTO,'') TPO_GASTO, COALESCE(MONTO_APROBADO,0) MONTO_APROBADO, COALESCE(Clabe_Destino,'') Clabe_Destino, COALESCE(Titular_Destino,'') Titular_Destino, COALESCE(Banco_Destino,'') Banco_Destino, fecha_salida, fecha_retorno, dbo.fn_GastoFechaLimiteComprobacion(Solicitud) FechaLimiteComp, dbo.fn_GastoLimiteComprobacionEstimado(Solicitud) FechaLimiteEst FROM Gastos WHERE Solicitud = @s", Glb_cnnServer)

            ' The request number travels as a parameter instead of being spliced into the SQL
            ' text. The same Solicitud column also feeds both database functions for the deadline
            ' dates.
            ordenS.Parameters.AddWithValue("@s", Solicitud)

            ' The Using block closes the reader before any HTML is built, which is why results are
            ' copied into locals first. Only the first row is read, so if several rows share the
            ' number, the first one is the one printed.
            Using lectorS As SqlDataReader = ordenS.ExecuteReader
                If lectorS.Read Then
                    SucursalSol = Trim(lectorS("id_sucursal").ToString)
                    ' fecha and monto are converted without a DBNull check, unlike the four
                    ' optional dates below. A null in either column throws, and the Catch then
                    ' reports it as a print error.
                    FechSol = Convert.ToDateTime(lectorS("fecha"))
                    SolicitantSol = Trim(lectorS("solicita").ToString)
                    ConcepSol = Trim(lectorS("concepto").ToString)
                    ComentSol = Trim(lectorS("comentarios").ToString)
                    MonedaSol = Trim(lectorS("moneda").ToString)
                    MontoSol = Convert.ToDecimal(lectorS("monto"))
                    Estado = Trim(lectorS("estatus").ToString)
                    TipGastoSol = Trim(lectorS("TPO_GASTO").ToString)
                    MontoAprobadoSol = Convert.ToDecimal(lectorS("MONTO_APROBADO"))
                    Clabe = Trim(lectorS("Clabe_Destino").ToString)
                    TitularCta = Trim(lectorS("Titular_Destino").ToString)
                    BancoCta = Trim(lectorS("Banco_Destino").ToString)
                    ' Optional dates become dd/MM/yyyy text, and an empty string marks a missing
                    ' one. Every row decision below tests these strings, not DBNull.
                    If Not IsDBNull(lectorS("fecha_salida")) Then
                        FSal = Convert.ToDateTime(lectorS("fecha_salida")).ToString("dd/MM/yyyy")
                    End If
                    If Not IsDBNull(lectorS("fecha_retorno")) Then
                        FReto = Convert.ToDateTime(lectorS("fecha_retorno")).ToString("dd/MM/yyyy")
                    End If
                    If Not IsDBNull(lectorS("FechaLimiteComp")) Then
                        FComp = Convert.ToDateTime(lectorS("FechaLimiteComp")).ToString("dd/MM/yyyy")
                    End If
                    If Not IsDBNull(lectorS("FechaLimiteEst")) Then
                        FEstimada = Convert.ToDateTime(lectorS("FechaLimiteEst")).ToString("dd/MM/yyyy")
                    End If
                    SolEncontrada = True
                End If
            End Using

            ' Si el select no trajo registro, no se arma nada
            If Not SolEncontrada Then
                Cursor = Cursors.Default
                MsgBox("No se encontro la solicitud " & Solicitud & ".", vbInformation, "Impresion de Solicitud")
                Exit Sub
            End If

            '-----------------------------------------------------------------
            ' Se preparan las filas extra de la caja "Datos de la solicitud": las
            ' fechas del viaje y de comprobacion solo se muestran cuando existen.
            ' La fecha estimada se indica como tal, se fija al autorizarse.
            '-----------------------------------------------------------------
            Dim FilasGenerales As String = ""
            ' Travel rows come as a pair. If either date exists, both Salida and Retorno print,
            ' and the missing one shows as an empty cell. For example, a trip with only a
            ' departure date still shows a blank Retorno row.
            If FSal <> "" Or FReto <> "" Then
                FilasGenerales = "<tr><td class='lbl'>Salida del viaje&nbsp;:</td>" &
                    "<td class='val'>" & HtmlEnc(FSal) & "</td></tr>" &
                    "<tr><td class='lbl'>Retorno del viaje&nbsp;:</td>" &
                    "<td class='val'>" & HtmlEnc(FReto) & "</td></tr>"
            End If
            ' With travel dates, the fixed deadline FComp takes priority, and FEstimada is shown
            ' only when FComp is empty, with a note marking it as an estimate. Without travel
            ' dates, only FComp can produce a row, so an estimate alone prints nothing. Example:
            ' no trip dates, FComp empty, FEstimada filled gives no deadline row at all.
            If FSal <> "" Or FReto <> "" Then
                If FComp <> "" Then
                    FilasGenerales += "<tr><td class='lbl'>Límite para comprobar&nbsp;:</td>" &
                        "<td class='val'>" & HtmlEnc(FComp) & "</td></tr>"
                ElseIf FEstimada <> "" Then
                    FilasGenerales += "<tr><td class='lbl'>Límite para comprobar&nbsp;:</td>" &
                        "<td class='val'>" & HtmlEnc(FEstimada) & "<span class='nota'>estimado, se fija al autorizarse</span></td></tr>"
                End If
            ElseIf FComp <> "" Then
                FilasGenerales += "<tr><td class='lbl'>Límite para comprobar&nbsp;:</td>" &
                    "<td class='val'>" & HtmlEnc(FComp) & "</td></tr>"
            End If
            ' Si ya fue autorizada se muestra el monto autorizado
            Dim FilaMonAut As String = ""
            ' N2 formats with group separators and two decimals in the current culture. For
            ' example, 12345.5 prints as $12,345.50 under a culture using comma grouping and a dot
            ' decimal. Any value of 0 or less leaves FilaMonAut empty.
            If MontoAprobadoSol > 0 Then
                FilaMonAut = "<tr><td class='lbl'>Monto aprobado&nbsp;:</td>" &
                    "<td class='val monto'>$" & MontoAprobadoSol.ToString("N2") & "</td></tr>"
            End If
            ' Caja de la cuenta destino: solo aparece si se capturo CLABE destino
            Dim CajaViaje As String = ""
            ' Only the CLABE decides whether this box exists. When it does, Titular and Banco rows
            ' always print, even if those fields came back empty. The box uses its own cajas
            ' wrapper, so it sits full width below the two data boxes.
            If Clabe <> "" Then
                CajaViaje = "<div class='cajas'>" &
                    "<div class='caja'>" &
                    "<div class='caja-tit'>Cuenta destino de la transferencia</div>" &
                    "<div class='caja-cuerpo'>" &
                    "<table>" &
                    "<tr><td class='lbl'>CLABE&nbsp;:</td><td class='val'>" & HtmlEnc(Clabe) & "</td></tr>" &
                    "<tr><td class='lbl'>Titular&nbsp;:</td><td class='val'>" & HtmlEnc(TitularCta) & "</td></tr>" &
                    "<tr><td class='lbl'>Banco&nbsp;:</td><td class='val'>" & HtmlEnc(BancoCta) & "</td></tr>" &
                    "</table>" &
                    "</div></div></div>"
            End If

            '-----------------------------------------------------------------
            ' Logo de la empresa como imagen incrustada. Sale de la config del
            ' sistema, GLb_LogoEmpresa, y se achica para no pesar en el archivo
            '-----------------------------------------------------------------
            Dim LogoHtml As String = ""
            ' An empty result covers both a missing logo and one that failed to decode. The logo
            ' div is still emitted, keeping its fixed 172px width from the .logo style, so the
            ' title stays in the same place.
            Dim LogoDataUri As String = LogoEmpresaDataUri()
            If LogoDataUri <> "" Then
                LogoHtml = "<img src='" & LogoDataUri & "' alt='Logo'>"
            End If

            '-----------------------------------------------------------------
            ' Armado de la solicitud en HTML: encabezado con logo, titulo y
            ' campos, ambas cajas y al final las firmas.
            '-----------------------------------------------------------------
            Dim Html As String
            ' The page is one concatenated string. FilasGenerales, FilaMonAut and CajaViaje are
            ' spliced in as-is, so an empty one leaves only whitespace. The @media print rules
            ' hide the grey backdrop, the sheet border and the no-print button when printing, and
            ' @page sets letter paper with 12 mm margins. Fecha Actual and its hour are taken from
            ' Date.Now at build time, on a 12-hour clock with tt.
            Html = "<!DOCTYPE html>" & vbCrLf &
                "<html lang='es'>" & vbCrLf &
                "<head>" & vbCrLf &
                "<meta charset='UTF-8'>" & vbCrLf &
                "<title>Solicitud de Gastos " & HtmlEnc(Solicitud) & "</title>" & vbCrLf &
                "<style>" & vbCrLf &
                "    @page { size: letter; margin: 12mm; }" & vbCrLf &
                "    @media print { body { background:#fff; padding:0; } .hoja { border:none; box-shadow:none; margin:0; } .no-print { display:none; } }" & vbCrLf &
                "    * { margin:0; padding:0; box-sizing:border-box; }" & vbCrLf &
                "    body { font-family: Arial, Helvetica, sans-serif; background:#e9e9e9; padding:24px; color:#000; }" & vbCrLf &
                "    .hoja { max-width:820px; margin:0 auto; background:#fff; border:1px solid #bbb; box-shadow:0 2px 10px rgba(0,0,0,.12); padding:26px 30px 34px; }" & vbCrLf &
                "    .encabezado { display:flex; gap:20px; align-items:flex-start; }" & vbCrLf &
                "    .logo { width:172px; flex:0 0 172px; padding-top:10px; }" & vbCrLf &
                "    .logo img { width:100%; height:auto; display:block; }" & vbCrLf &
                "    .titulos { flex:1; padding-top:4px; }" & vbCrLf &
                "    .titulos h1 { font-size:25px; font-weight:400; text-align:center; letter-spacing:.2px; line-height:1.15; }" & vbCrLf &
                "    .titulos h2 { font-size:15px; font-weight:400; text-align:center; margin:6px 0 14px; }" & vbCrLf &
                "    .campos { width:100%; border-collapse:collapse; }" & vbCrLf &
                "    .campos td { padding:4px 0; vertical-align:top; font-size:13px; }" & vbCrLf &
                "    .campos .lbl { width:150px; color:#17375e; padding-left:14px; white-space:nowrap; }" & vbCrLf &
                "    .campos .val { color:#0070c0; }" & vbCrLf &
                "    .campos .hora { width:140px; color:#0070c0; }" & vbCrLf &
                "    .campos .grande .lbl, .campos .grande .val { font-size:14px; }" & vbCrLf &
                "    .campos .concepto { white-space:normal; max-width:450px; }" & vbCrLf &
                "    .campos .comentario { white-space:pre-wrap; max-width:450px; }" & vbCrLf &
                "    .campos .nota, .caja-cuerpo .nota { display:block; color:#777; font-size:10.5px; font-style:italic; line-height:1.3; }" & vbCrLf &
                "    .cajas { display:flex; gap:22px; margin-top:22px; }" & vbCrLf &
                "    .caja { flex:1; border:1px solid #7f7f7f; border-radius:9px; overflow:hidden; }" & vbCrLf &
                "    .caja-tit { background:#1f3864; color:#fff; font-size:11.5px; text-align:center; padding:4px 6px; }" & vbCrLf &
                "    .caja-cuerpo { padding:10px 14px 12px; }" & vbCrLf &
                "    .caja-cuerpo table { width:100%; border-collapse:collapse; }" & vbCrLf &
                "    .caja-cuerpo td { padding:5px 0; font-size:12.5px; vertical-align:top; }" & vbCrLf &
                "    .caja-cuerpo .lbl { width:152px; color:#17375e; white-space:nowrap; padding-right:8px; }" & vbCrLf &
                "    .caja-cuerpo .val { color:#0070c0; }" & vbCrLf &
                "    .caja-cuerpo .monto { font-weight:bold; font-size:13.5px; }" & vbCrLf &
                "    .linea { border:0; border-top:1.5px solid #2f5597; margin:22px 0 20px; }" & vbCrLf &
                "    .firmas { border:1px solid #808080; height:170px; position:relative; }" & vbCrLf &
                "    .firmas .fila { position:absolute; bottom:16px; left:0; right:0; display:flex; justify-content:space-around; }" & vbCrLf &
                "    .firma { text-align:center; }" & vbCrLf &
                "    .firma .raya { border-top:1px solid #000; width:190px; margin:0 auto 4px; }" & vbCrLf &
                "    .firma .txt { font-size:12.5px; font-weight:bold; }" & vbCrLf &
                "    .btn-print { display:block; margin:20px auto 0; padding:10px 30px; background:#1f3864; color:#fff; border:none; border-radius:4px; font-size:14px; cursor:pointer; }" & vbCrLf &
                "</style>" & vbCrLf &
                "</head>" & vbCrLf &
                "<body>" & vbCrLf &
                "<div class='hoja'>" & vbCrLf &
                "    <div class='encabezado'>" & vbCrLf &
                "        <div class='logo'>" & LogoHtml & "</div>" & vbCrLf &
                "        <div class='titulos'>" & vbCrLf &
                "            <h1>" & HtmlEnc(GLb_NombreEmpresa) & "</h1>" & vbCrLf &
                "            <h2>Solicitud de Gastos</h2>" & vbCrLf &
                "            <table class='campos'>" & vbCrLf &
                "                <tr>" & vbCrLf &
                "                    <td class='lbl'>Fecha Actual</td>" & vbCrLf &
                "                    <td class='val'>" & Date.Now.ToString("dd/MM/yyyy") & "</td>" & vbCrLf &
                "                    <td class='hora'>" & Date.Now.ToString("hh:mm:ss tt") & "</td>" & vbCrLf &
                "                </tr>" & vbCrLf &
                "                <tr class='grande'>" & vbCrLf &
                "                    <td class='lbl'>Solicitante&nbsp;:</td>" & vbCrLf &
                "                    <td class='val' colspan='2'>" & HtmlEnc(SolicitantSol) & "</td>" & vbCrLf &
                "                </tr>" & vbCrLf &
                "                <tr>" & vbCrLf &
                "                    <td class='lbl'>Concepto&nbsp;:</td>" & vbCrLf &
                "                    <td class='val concepto' colspan='2'>" & HtmlEnc(ConcepSol) & "</td>" & vbCrLf &
                "                </tr>" & vbCrLf &
                "                <tr class='grande'>" & vbCrLf &
                "                    <td class='lbl'>Comentarios&nbsp;:</td>" & vbCrLf &
                "                    <td class='val comentario' colspan='2'>" & HtmlEnc(ComentSol) & "</td>" & vbCrLf &
                "                </tr>" & vbCrLf &
                "            </table>" & vbCrLf &
                "        </div>" & vbCrLf &
                "    </div>" & vbCrLf &
                "    <div class='cajas'>" & vbCrLf &
                "        <div class='caja'>" & vbCrLf &
                "            <div class='caja-tit'>Datos de la solicitud</div>" & vbCrLf &
                "            <div class='caja-cuerpo'>" & vbCrLf &
                "                <table>" & vbCrLf &
                "                    <tr><td class='lbl'>Sucursal&nbsp;:</td><td class='val'>" & HtmlEnc(SucursalSol) & "</td></tr>" & vbCrLf &
                "                    <tr><td class='lbl'>Num. Solicitud&nbsp;:</td><td class='val'>" & HtmlEnc(Solicitud) & "</td></tr>" & vbCrLf &
                "                    <tr><td class='lbl'>Fecha de la Solicitud&nbsp;:</td><td class='val'>" & FechSol.ToString("dd/MM/yyyy hh:mm:ss tt") & "</td></tr>" & vbCrLf &
                "                    <tr><td class='lbl'>Tipo de gasto&nbsp;:</td><td class='val'>" & HtmlEnc(TipGastoSol) & "</td></tr>" & vbCrLf &
                "                    <tr><td class='lbl'>Estatus&nbsp;:</td><td class='val'>" & HtmlEnc(Estado) & "</td></tr>" & vbCrLf &
                "                    " & FilasGenerales & vbCrLf &
                "                </table>" & vbCrLf &
                "            </div>" & vbCrLf &
                "        </div>" & vbCrLf &
                "        <div class='caja'>" & vbCrLf &
                "            <div class='caja-tit'>Datos&nbsp; Monetarios</div>" & vbCrLf &
                "            <div class='caja-cuerpo'>" & vbCrLf &
                "                <table>" & vbCrLf &
                "                    <tr><td class='lbl'>Moneda&nbsp;:</td><td class='val'>" & HtmlEnc(MonedaSol) & "</td></tr>" & vbCrLf &
                "                    <tr><td class='lbl'>Monto solicitado&nbsp;:</td><td class='val monto'>$" & MontoSol.ToString("N2") & "</td></tr>" & vbCrLf &
                "                    " & FilaMonAut & vbCrLf &
                "                </table>" & vbCrLf &
                "            </div>" & vbCrLf &
                "        </div>" & vbCrLf &
                "    </div>" & vbCrLf &
                "    " & CajaViaje & vbCrLf &
                "    <hr class='linea'>" & vbCrLf &
                "    <div class='firmas'>" & vbCrLf &
                "        <div class='fila'>" & vbCrLf &
                "            <div class='firma'><div class='raya'></div><div class='txt'>Persona Que Solicita :</div></div>" & vbCrLf &
                "            <div class='firma'><div class='raya'></div><div class='txt'>Persona Que Autoriza</div></div>" & vbCrLf &
                "        </div>" & vbCrLf &
                "    </div>" & vbCrLf &
                "    <button class='btn-print no-print' onclick='window.print()'>Imprimir</button>" & vbCrLf &
                "</div>" & vbCrLf &
                "</body>" & vbCrLf &
                "</html>"

            ' --- Guardar en archivo temporal y mandar a abrir en el navegador,
            ' desde donde se imprime
            LimpiaTemporalesSolicitudGastos()
            ' The name joins the request number with a seconds-resolution timestamp, so each print
            ' normally gets its own file. Two prints of the same request within one second share a
            ' name, and the second write replaces the first. Cleanup runs before this write, so
            ' the new file is never a deletion candidate.
            Dim ArchTemp As String = Path.Combine(Path.GetTempPath(), "SolGasto_" & Solicitud & "_" & Date.Now.ToString("yyyyMMddHHmmss") & ".html")
            ' Written as UTF-8 to match the page's meta charset, so accented labels such as Límite
            ' display correctly.
            File.WriteAllText(ArchTemp, Html, Encoding.UTF8)
            ' The .html file opens in whatever program is associated with it. Printing happens
            ' from there through the page's button or the browser.
            NetFunciones.AbrirConAplicacion(ArchTemp)

            ' The cursor returns to normal only after the file has been handed off to open, so it
            ' stays busy through the query, logo scaling and write.
            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            ' vbCritical marks this as an error, unlike the informational messages for a blank or
            ' unknown request number.
            MsgBox("Error al generar la impresion de la solicitud: " & ex.Message, vbCritical, "Impresion de Solicitud")
        End Try
    End Sub

    ' Logo de la empresa, lo toma de GLb_LogoEmpresa, lo achica para no pesar en
    ' el archivo y lo regresa como imagen png en codigo base64 para incrustarse
    ' directo en el html. Si el logo no se pudo leer, regresa vacio
    Private Function LogoEmpresaDataUri() As String
        ' Any failure while decoding, scaling or encoding the image returns empty text, so the
        ' page still prints, just without a logo.
        Try
            ' Both a missing byte array and a zero-length one mean no logo is configured, and no
            ' image decoding is attempted.
            If GLb_LogoEmpresa Is Nothing OrElse GLb_LogoEmpresa.Length = 0 Then
                Return ""
            End If

            ' Image.FromStream needs its source stream open for the life of the image. The nesting
            ' disposes img before ms for that reason, and reordering these Using blocks would
            ' break drawing.
            Using ms As New MemoryStream(GLb_LogoEmpresa)
                Using img As Image = Image.FromStream(ms)
                    ' Se achica solo si el logo es mas ancho que la medida maxima,
                    ' el alto conserva la proporcion del logo
                    Dim AnchoMax As Integer = 440
                    ' Only a logo wider than 440 pixels is narrowed. Example: a 1000x300 logo
                    ' becomes 440 wide and CInt(300 * 0.44) = 132 high, while a 300x90 logo keeps
                    ' 300x90.
                    Dim ancho As Integer = img.Width
                    If ancho > AnchoMax Then ancho = AnchoMax
                    ' In VB, / on integers yields a Double, so the ratio is not truncated to zero.
                    ' CInt then rounds the scaled height to the nearest whole pixel.
                    Dim alto As Integer = CInt(img.Height * (ancho / img.Width))
                    ' A very wide, thin logo can scale to a height that rounds to 0. Bitmap
                    ' rejects a zero height, so it is raised to 1.
                    If alto < 1 Then alto = 1

                    ' Every logo is redrawn onto a new bitmap, including ones not narrowed, so the
                    ' output is always a freshly encoded PNG of exactly ancho by alto.
                    Using ordinaria As New Bitmap(ancho, alto)
                        Using g As Graphics = Graphics.FromImage(ordinaria)
                            g.InterpolationMode = InterpolationMode.HighQualityBicubic
                            g.SmoothingMode = SmoothingMode.HighQuality
                            ' Clearing to white before drawing means transparent parts of the
                            ' source logo come out white in the PNG.
                            g.Clear(Color.White)
                            g.DrawImage(img, 0, 0, ancho, alto)
                        End Using
                        Using salida As New MemoryStream()
                            ordinaria.Save(salida, ImageFormat.Png)
                            ' The data URI carries the PNG inline, so the temp HTML file needs no
                            ' companion image file beside it.
                            Return "data:image/png;base64," & Convert.ToBase64String(salida.ToArray())
                        End Using
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' Returning empty text here is what tells the caller to leave the logo cell blank.
            Return ""
        End Try
    End Function

    ' Borra los archivos temporales de solicitudes que tienen mas de un dia,
    ' para que no se queden acumulando archivos html; cada impresion crea uno
    ' nuevo y asi no se borra el que se acaba de mandar
    Private Sub LimpiaTemporalesSolicitudGastos()
        ' The outer Try swallows errors from listing the temp folder, so a cleanup problem never
        ' stops the print that follows.
        Try
            ' Only files with the SolGasto_ prefix and an .html extension in the user's temp
            ' folder are examined. These are the same names the print routine creates.
            For Each archivo In Directory.GetFiles(Path.GetTempPath(), "SolGasto_*.html")
                Try
                    ' The cutoff is 24 hours before the current moment. Example: at 10:00, a file
                    ' last written at 09:30 the previous day is deleted, while one written at
                    ' 10:30 the previous day is kept.
                    If File.GetLastWriteTime(archivo) < Date.Now.AddDays(-1) Then
                        File.Delete(archivo)
                    End If
                Catch
                    ' Si el archivo sigue abierto se salta y se borrara luego
                End Try
            Next
        Catch ex As Exception
        End Try
    End Sub

End Class
