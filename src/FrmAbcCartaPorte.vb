' Lists carta porte records in a grid, filtered by branch, status, invoice, article and date
' range, and lets the user create, edit, regenerate, stamp and print them. Searches go through
' OperacionesController, and each stamp string in the results is cut down to its UUID before the
' rows are bound. Creating or editing hosts a frmPrincipalCartaPorte inside the creation tab. Tab
' changes go through only while _cambiandoPestana is set, and closing the hosted form returns the
' user to the listing. Stamping fills an XML template from the database, writes it to disk, adds a
' fiscal-legend complement, seals it with the company certificate and key, sends it for stamping
' and saves the result. PDF output loads a Crystal Reports file and feeds it tables extracted from
' the stored data.
Imports System.ComponentModel
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml.Linq
Imports torreVio.CreacionCartaPorte
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmAbcCartaPorte
    Private _controller As OperacionesController
    Private _utils As Utils
    ''' <summary>
    ''' Kept as a field and reloaded on every PDF request, so the report shown is always the last
    ''' one loaded.
    ''' </summary>
    Private _reporte As CrystalDecisions.CrystalReports.Engine.ReportDocument
    ''' <summary>
    ''' The form currently embedded in TabCreacion; set to Nothing when it closes.
    ''' </summary>
    Private _frmCartaPorte As frmPrincipalCartaPorte = Nothing
    Private _cartaPorte As CartaPorteController
    ''' <summary>
    ''' Guard for SSTAB_Selecting: a tab change is cancelled unless this is True, so only code that
    ''' sets it around SelectedTab can switch tabs.
    ''' </summary>
    Private _cambiandoPestana As Boolean = False

    Sub New()
        InitializeComponent()
        _controller = New OperacionesController()
        _reporte = New ReportDocument
        _utils = New Utils()
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        ' Filters are filled before the first search because RealizaBusqueda reads the combobox
        ' and date values that PreparaFiltros sets.
        MyBase.OnLoad(e)
        PreparaFiltros()
        RealizaBusqueda()
    End Sub

    Private Sub PreparaFiltros()
        ' The filter DataSet is read by position: table 0 fills the branch combo and table 1 fills
        ' the status combo.
        Dim ds = _controller.Filtros(Glb_Usuario)

        _utils.BindCombobox(cbSucursal, ds.Tables(0))
        _utils.BindCombobox(cbEstatus, ds.Tables(1))
        txtFactura.Text = String.Empty
        txtArticulo.Text = String.Empty
        cbxConsultaHistorica.Checked = False
        ' The default range covers the current month up to today, with both ends at midnight; on
        ' the 15th it runs from the 1st 00:00 to the 15th 00:00.
        dtFechaInicio.Value = New DateTime(Date.Today.Year, Date.Today.Month, 1, 0, 0, 0)
        dtFechaFin.Value = New DateTime(Date.Today.Year, Date.Today.Month, Date.Today.Day, 0, 0, 0)
    End Sub

    ''' <summary>
    ''' Changes the DataTable in place: each non-empty Timbre value is replaced by the UUID found
    ''' inside it, so the caller's table no longer holds the full stamp text.
    ''' </summary>
    Private Sub BindGrid(ByRef datos As DataTable)
        dgvCartasPorte.DataSource = Nothing

        If (dgvCartasPorte.Rows IsNot Nothing) Then
            dgvCartasPorte.Rows.Clear()
        End If

        For Each renglon As DataRow In datos.Rows
            ' Worked example: a Timbre containing UUID="AB12-CD34" matches the first pattern as
            ' UUID="AB12-CD34". The second pattern then takes "AB12-CD34", and stripping the
            ' quotes leaves AB12-CD34. A Timbre with no UUID attribute is left unchanged.
            If (renglon("Timbre") IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(renglon("Timbre").ToString())) Then
                Dim timbre As String = renglon("Timbre").ToString()
                Dim atributosUuid = Regex.Matches(timbre, "UUID=""[A-Z0-9a-z-]+""", RegexOptions.IgnoreCase)
                If (atributosUuid.Count > 0) Then
                    Dim valoresUuid = Regex.Matches(atributosUuid(0).ToString(), """[A-Z0-9a-z-]+""")
                    Dim uuid = valoresUuid(0).ToString().Replace("""", "")
                    renglon("Timbre") = uuid
                End If
            End If
        Next

        dgvCartasPorte.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgvCartasPorte.MultiSelect = False
        ' With auto-generation off, only the designer columns are shown, each bound through the
        ' DataPropertyName mappings set below. A renamed query column would therefore show as
        ' empty.
        dgvCartasPorte.AutoGenerateColumns = False
        dgvCartasPorte.AllowUserToAddRows = False
        dgvCartasPorte.RowHeadersVisible = False

        dgvCartasPorte.Columns("ColLlaveGenerada").DataPropertyName = "LlaveGeneradaCartaPorte"
        dgvCartasPorte.Columns("ColLlaveGeneradaTraslado").DataPropertyName = "LlaveGeneradaTraslado"
        dgvCartasPorte.Columns("ColSucursal").DataPropertyName = "Sucursal"
        dgvCartasPorte.Columns("ColEstatus").DataPropertyName = "Estatus"
        dgvCartasPorte.Columns("ColFacturaRelacionada").DataPropertyName = "FacturaRelacionada"
        dgvCartasPorte.Columns("ColEdoOrigen").DataPropertyName = "EstadoOrigen"
        dgvCartasPorte.Columns("ColFechaSalida").DataPropertyName = "FechaSalida"
        dgvCartasPorte.Columns("ColHoraSalida").DataPropertyName = "HoraSalida"
        dgvCartasPorte.Columns("ColEdoDestino").DataPropertyName = "EstadoDestino"
        dgvCartasPorte.Columns("ColHoraLlegada").DataPropertyName = "HoraLlegada"
        dgvCartasPorte.Columns("ColFechaLlegada").DataPropertyName = "FechaLlegada"
        dgvCartasPorte.Columns("ColTimbre").DataPropertyName = "Timbre"
        dgvCartasPorte.Columns("ColUsuario").DataPropertyName = "Usuario"
        ' The DataSource is assigned last, after every column mapping is in place.
        dgvCartasPorte.DataSource = datos
    End Sub

    Private Sub RealizaBusqueda()
        Dim sucursal = _utils.ObtenValorCombobox(cbSucursal)
        Dim estatus = _utils.ObtenValorCombobox(cbEstatus)
        Dim factura = _utils.ObtenValorTextbox(txtFactura)
        Dim articulo = _utils.ObtenValorTextbox(txtArticulo)
        Dim de = dtFechaInicio.Value
        Dim hasta = dtFechaFin.Value
        ' Empty filter controls are read through the Utils helpers. The article filter is passed
        ' last, after the date range.
        Dim datos = _controller.ConsultaAbc(sucursal, estatus, factura, de, hasta, articulo)
        BindGrid(datos)
    End Sub

    ''' <summary>
    ''' Empty keys tell frmPrincipalCartaPorte to start a new record.
    ''' </summary>
    Private Sub NuevoRegistro()
        _cartaPorte = New CartaPorteController()
        _frmCartaPorte = New frmPrincipalCartaPorte(String.Empty, String.Empty)
        _cambiandoPestana = True
        Me.TabCreacion.Controls.Clear()
        _frmCartaPorte.Dock = DockStyle.Fill
        ' A Form must stop being top-level before it can be added to another control's Controls
        ' collection; otherwise Add throws.
        _frmCartaPorte.TopLevel = False
        Me.TabCreacion.Controls.Add(_frmCartaPorte)
        _frmCartaPorte.Show()
        ' The tab switch is wrapped in _cambiandoPestana so SSTAB_Selecting lets it through.
        Me.SSTAB.SelectedTab = Me.TabCreacion
        _cambiandoPestana = False
        ' When the hosted form closes, VuelvePestanaPrincipal removes it and switches back to the
        ' listing tab.
        AddHandler _frmCartaPorte.FormClosed, AddressOf VuelvePestanaPrincipal
    End Sub

    Private Sub AbreRegistro()
        Dim llaveCp As String = String.Empty
        Dim llaveTraslado As String = String.Empty

        If (dgvCartasPorte.SelectedRows.Count = 0) Then
            MsgBox("No se ha seleccionado ningún registro", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error (Detalle registro)")
            Exit Sub
        End If

        ' Both keys come from the single selected row, because MultiSelect is off. Their order is
        ' swapped between the controller and form constructors.
        llaveCp = dgvCartasPorte.SelectedRows(0).Cells("ColLlaveGenerada").Value.ToString()
        llaveTraslado = dgvCartasPorte.SelectedRows(0).Cells("ColLlaveGeneradaTraslado").Value.ToString()

        _cartaPorte = New CartaPorteController(llaveTraslado, llaveCp)
        _frmCartaPorte = New frmPrincipalCartaPorte(llaveCp, llaveTraslado)
        _cambiandoPestana = True
        Me.TabCreacion.Controls.Clear()
        _frmCartaPorte.Dock = DockStyle.Fill
        _frmCartaPorte.TopLevel = False
        Me.TabCreacion.Controls.Add(_frmCartaPorte)
        _frmCartaPorte.Show()
        Me.SSTAB.SelectedTab = Me.TabCreacion
        _cambiandoPestana = False
        AddHandler _frmCartaPorte.FormClosed, AddressOf VuelvePestanaPrincipal
    End Sub

    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        NuevoRegistro()
    End Sub

    Private Sub VuelvePestanaPrincipal(sender As Object, e As FormClosedEventArgs)
        ' The handler is detached before the reference is dropped, so the closed form keeps no
        ' link back to this one.
        RemoveHandler _frmCartaPorte.FormClosed, AddressOf VuelvePestanaPrincipal
        _frmCartaPorte = Nothing
        Me.TabCreacion.Controls.Clear()
        _cambiandoPestana = True
        Me.SSTAB.SelectedTab = Me.TabPageListado
        _cambiandoPestana = False
    End Sub

    Private Sub btnTimbrar_Click(sender As Object, e As EventArgs) Handles btnTimbrar.Click
        If (dgvCartasPorte.SelectedRows Is Nothing OrElse dgvCartasPorte.SelectedRows.Count = 0) Then
            MsgBox("No se ha seleccionado ningún registro para timbrar",
                   MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error (Timbrar documento)")
            Exit Sub
        End If

        ' A DBNull cell turns into an empty string, so it counts as not stamped. After BindGrid,
        ' any non-empty value here means the row already has a UUID.
        Dim estaTimbrado As Boolean = Not String.IsNullOrWhiteSpace(dgvCartasPorte.SelectedRows(0).Cells("ColTimbre").Value.ToString())

        If (estaTimbrado = True) Then
            MsgBox("El documento ya ha sido timbrado",
                   MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error (Timbrar documento)")
            Exit Sub
        End If

        Dim llaveCartaPorte As String = dgvCartasPorte.SelectedRows(0).Cells("ColLlaveGenerada").Value.ToString()
        ' The returned DataSet is used by position: table 0 holds status, permission and error
        ' message; table 1 holds the XML fragments. Only the first row of each is read.
        Dim ds = _controller.ObtenXmlParaTimbrar(llaveCartaPorte)
        Dim cartas = ds.Tables(0)
        Dim puedeTimbrar As String = String.Empty
        Dim errorMsg As String = String.Empty
        With cartas.Rows(0)
            Dim est = .Item("Estatus").ToString()
            puedeTimbrar = .Item("puedeTimbrar")
            errorMsg = .Item("errorMsg").ToString()
        End With

        ' Only an exact "N" blocks stamping. Any other value lets the process continue.
        If (puedeTimbrar.Equals("N")) Then
            MsgBox(errorMsg, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error (Timbrar documento)")
            Exit Sub
        End If

        Try
            '0. OBTENER LOS XML'S PARA EL DOCUMENTO
            Dim xmlsDocumento = ds.Tables(1)
            Dim xmlComplTraslado = xmlsDocumento.Rows(0)("xmlTraslado").ToString()
            Dim xmlComplCartaPorte = xmlsDocumento.Rows(0)("xmlComplementoCartaPorte").ToString()

            '1. GENERAR EL XML CON EL PARSEO CORRESPONDIENTE
            Dim xmlEvaluado As String = String.Format(xmlComplTraslado, xmlComplCartaPorte)

            '2. GUARDO EL XML EN LA RUTA DESIGNADA PARA ESE EFECTO
            Dim newPathXml As String = Path.Combine(Glb_URL_COMPROBANTES.Trim(), "V4", Glb_Id_Empresa)
            newPathXml = Path.Combine(newPathXml, "complementos")
            ' CreateDirectory also creates any missing parent folders under the receipts root.
            If (Not Directory.Exists(newPathXml)) Then Directory.CreateDirectory(newPathXml)
            newPathXml = Path.Combine(newPathXml, llaveCartaPorte & ".xml")
            ' The unsigned XML is written first because XDocument.Load below reads it back from
            ' this path. The same file is overwritten later with the sealed version.
            File.WriteAllText(newPathXml, xmlEvaluado)

            '3. OBTENER RUTAS DE LOS ARCHIVOS SAT DE LA EMPRESA
            Dim pathArchivosSat As String = Path.Combine(GlbRUTA_ARCHIVOS_SAT.Trim(), Glb_Id_Empresa.Trim())
            Dim pathCertificado = Path.Combine(pathArchivosSat, Glb_Archivo_cer)
            Dim pathLlave = Path.Combine(pathArchivosSat, Glb_Archivo_key)
            Dim passKey = Glb_pass_Key

            '4. GENERAR EL SELLO DEL DOCUMENTO
            Dim miXDoc As XDocument
            Dim strErrores As String
            ' Whitespace is preserved so the loaded text is not reformatted before sealing.
            miXDoc = XDocument.Load(newPathXml, LoadOptions.PreserveWhitespace)
            Dim erroValida As String = String.Empty
            strErrores = ""

            Dim leyendasFisc As XNamespace = "http://www.sat.gob.mx/leyendasFiscales"
            Dim cfdi As XNamespace = "http://www.sat.gob.mx/cfd/4"

            ' Agregar el namespace a nivel raíz si aún no existe
            If miXDoc.Root.Attribute(XNamespace.Xmlns + "leyendasFisc") Is Nothing Then
                miXDoc.Root.Add(New XAttribute(XNamespace.Xmlns + "leyendasFisc", "http://www.sat.gob.mx/leyendasFiscales"))
            End If

            ' Crear el nodo <leyendasFisc:LeyendasFiscales>
            Dim nuevoNodoLeyendas As New XElement(leyendasFisc + "LeyendasFiscales",
                   New XAttribute("version", "1.0"),
                   New XElement(leyendasFisc + "Leyenda",
                       New XAttribute("disposicionFiscal", "CFF"),
                       New XAttribute("norma", "Articulo 29-A Fraccion IX"),
                       New XAttribute("textoLeyenda", "Este CFDI ampara operaciones existentes, verdaderas o actos juridicos reales.")
                   )
               )

            ' Agregar el nodo <leyendasFisc:LeyendasFiscales> dentro de <cfdi:Complemento>
            Dim complementoNode = miXDoc.Root.Element(cfdi + "Complemento")
            ' Without a cfdi:Complemento element the legend is not added, but the schemaLocation
            ' step below still runs.
            If complementoNode IsNot Nothing Then
                complementoNode.Add(nuevoNodoLeyendas)
            End If

            ' Añadir el esquema de leyendasFiscales al atributo schemaLocation
            Dim xsi As XNamespace = "http://www.w3.org/2001/XMLSchema-instance"
            Dim schemaLocationAttr = miXDoc.Root.Attribute(xsi + "schemaLocation")
            If schemaLocationAttr IsNot Nothing Then
                ' The schemaLocation value is a space-separated list of namespace/XSD pairs, so
                ' the new pair is appended after a leading space.
                schemaLocationAttr.SetValue(schemaLocationAttr.Value & " http://www.sat.gob.mx/leyendasFiscales http://www.sat.gob.mx/sitio_internet/cfd/leyendasFiscales/leyendasFisc.xsd")
            End If

            Dim aCFDI As New CFDI_x4
            ' SellarXML reports failure through its returned text, where an empty string means
            ' success. miXDoc is written out next, so the seal ends up in that same document
            ' object.
            strErrores = aCFDI.SellarXML(pathLlave, passKey, pathCertificado, miXDoc, erroValida)
            If (Not strErrores = "") Then
                MsgBox(strErrores, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error (Timbrar documento)")
                Exit Sub
            End If

            '5. ACTUALIZAR EL XML CON EL SELLO
            Dim xmlSellado As String = "<?xml version=""1.0"" encoding=""UTF-8""?>" & miXDoc.ToString()
            File.WriteAllText(newPathXml, xmlSellado)

            '6. INTENTAR TIMBRAR CONTRA EL FINKOK O CUALQUIER OTRO PAC
            Dim datosTimbre As String = CfdiTimbrar.TimbrarXmlv40(False, newPathXml)
            ' InStr is 1-based, so subtracting 1 gives the 0-based index String.Insert needs. If
            ' the closing tag starts at character 101, the stamp goes in at index 100, just before
            ' it.
            xmlSellado = xmlSellado.Insert(InStr(1, xmlSellado, "</cfdi:Complemento>") - 1, datosTimbre)
            Dim msgError As String = String.Empty

            '7. GUARDAR EN SQL DATOS DEL TIMBRADO
            If (datosTimbre.Contains("uuid") OrElse datosTimbre.Contains("UUID")) Then
                Dim titulo As String = String.Empty
                Dim tipo As MsgBoxStyle = MsgBoxStyle.OkOnly
                Dim result As Boolean = _controller.GuardaTimbreFiscal(llaveCartaPorte, datosTimbre, datosTimbre, msgError)
                ' IIf returns Object and evaluates both branches, hence the casts. The message
                ' text itself comes from msgError after the save call.
                tipo = CType(IIf(result = True, MsgBoxStyle.Information, MsgBoxStyle.Exclamation), MsgBoxStyle)
                titulo = CType(IIf(result = True, "Éxito (Timbrar)", "Error (Timbrar)"), String)
                MsgBox(msgError, tipo, titulo)

                If (result = True) Then
                    ' Refreshing reloads the grid so the new UUID shows in the Timbre column.
                    RealizaBusqueda()
                End If
            End If
        Catch ex As Exception
            ' Any exception from file access, XML loading, sealing or stamping ends up here, and
            ' the user sees only its message.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error (Timbrar carta porte")
        End Try
    End Sub

    Private Function ObtenPathParaGuardar(ByRef filtrosCadena As String) As String
        Dim pathResult As String = String.Empty
        Dim saveFile As New SaveFileDialog
        saveFile.Filter = filtrosCadena
        saveFile.FilterIndex = 0

        If (saveFile.ShowDialog() = DialogResult.OK) Then
            ' Returns the full path chosen in the dialog, or an empty string if the user cancels.
            pathResult = System.IO.Path.GetFullPath(saveFile.FileName)
        Else
            pathResult = String.Empty
        End If

        Return pathResult
    End Function

    Private Sub SSTAB_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles SSTAB.Selecting
        If (_cambiandoPestana = False) Then
            ' Blocks tab clicks by the user; tabs change only through code that raises
            ' _cambiandoPestana.
            e.Cancel = True
        End If
    End Sub

    Private Sub CmdPdf_Click(sender As Object, e As EventArgs) Handles CmdPdf.Click
        If (dgvCartasPorte.SelectedRows Is Nothing OrElse dgvCartasPorte.SelectedRows.Count = 0) Then
            MsgBox("No hay ninguna fila seleccionada", MsgBoxStyle.OkOnly, "Error ( Genera PDF )")
            Exit Sub
        End If

        ' Convert.ToString turns Nothing and DBNull into an empty string, so a missing stamp is
        ' caught here without throwing.
        Dim timbrada As String = Convert.ToString(dgvCartasPorte.SelectedRows(0).Cells("ColTimbre").Value)
        If (String.IsNullOrWhiteSpace(timbrada) = True) Then
            MsgBox("El documento seleccionado no está timbrado", MsgBoxStyle.OkOnly, "Error ( Genera PDF )")
            Exit Sub
        End If

        Dim llave As String = dgvCartasPorte.SelectedRows(0).Cells("ColLlaveGenerada").Value.ToString()
        Dim ds = _controller.ObtenDatosParaPfd(llave)
        ' The extractor turns the stored data into the two tables whose names match the report's
        ' data tables.
        Dim extraccion As New ExtraccionDatosXml(ds)
        extraccion.RealizaExtraccionDatos()
        Dim dtMercancia = extraccion.GetTablaMercancia
        Dim dtDatosTraslado = extraccion.GetDatosTraslado
        Dim frmDetalleReporte = New FrmReporte
        NombreReporteCrystal = "CFDI_CCartaPorte_20.rpt"
        ' The report file is found under the reports root, then the module folder, then the report
        ' name.
        _reporte.Load(Path.Combine(GlbRutaAccesoReportes, Glb_Modulo, NombreReporteCrystal))
        ' The table names must match those defined inside the .rpt, or the lookup fails.
        _reporte.Database.Tables("dtDatosComplementoTraslado").SetDataSource(dtDatosTraslado)
        _reporte.Database.Tables("dtMercancia").SetDataSource(dtMercancia)
        frmDetalleReporte.Visor.ReportSource = _reporte
        frmDetalleReporte.WindowState = FormWindowState.Maximized
        frmDetalleReporte.Show()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        AbreRegistro()
    End Sub

    Private Sub SSTAB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SSTAB.SelectedIndexChanged
        ' While the creation tab is active, exit, new and edit are disabled so no second record
        ' can be opened over the hosted form.
        If (Me.SSTAB.SelectedTab.Equals(Me.TabCreacion)) Then
            btnSalir.Enabled = False
            cmdNuevo.Enabled = False
            btnEditar.Enabled = False
        Else
            btnSalir.Enabled = True
            cmdNuevo.Enabled = True
            btnEditar.Enabled = True
        End If
    End Sub

    Private Sub btnRefrescar_Click(sender As Object, e As EventArgs) Handles btnRefrescar.Click
        Me.Cursor = Cursors.WaitCursor
        RealizaBusqueda()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmAbcCartaPorte_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub BtnRegenerarXML_Click(sender As Object, e As EventArgs) Handles BtnRegenerarXML.Click
        If (dgvCartasPorte.SelectedRows.Count = 0) Then
            MsgBox("Error: No se ha seleccionado ningun registro", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error (Regenerar XML)")
            Exit Sub
        End If

        Dim result As Boolean = False
        Dim mensaje As String = String.Empty
        Dim tipoMsg As MsgBoxStyle = MsgBoxStyle.OkOnly

        ' CStr is used here, whereas the other handlers call ToString on the cell value.
        Dim llave As String = CStr(dgvCartasPorte.SelectedRows(0).Cells("ColLlaveGenerada").Value)

        Try
            ' The controller returns success as a Boolean, and the text to show is read from
            ' mensaje after the call.
            result = _controller.RegenerarXml(llave, mensaje)
            tipoMsg = CType(IIf(result = True, MsgBoxStyle.Information, MsgBoxStyle.Exclamation), MsgBoxStyle)
            MsgBox(mensaje, tipoMsg, "Regenerar XML")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error (Regenera XML)")
            ' On an exception the method exits without refreshing the grid.
            Exit Sub
        End Try

        If (result = True) Then
            RealizaBusqueda()
        End If
    End Sub

    Private Sub frmAbcCartaPorte_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Any error while resizing is ignored, including resize events raised before the frames
        ' exist.
        On Error Resume Next
        ' The grid takes the height left after both frames and a 30-pixel margin: an 800-pixel
        ' form with 150- and 100-pixel frames gives a 520-pixel grid.
        dgvCartasPorte.Height = Me.Height - FrameConsultas.Height - FrameAcciones.Height - 30
    End Sub

    Private Sub btnCancelaTimbre_Click(sender As Object, e As EventArgs) Handles btnCancelaTimbre.Click

    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles dtFechaInicio.ValueChanged

    End Sub
End Class
