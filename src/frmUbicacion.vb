' Edits one location of a carta porte held by a CartaPorteController: an origin ("OR"), a
' destination ("DE") or a "DI" location. OnLoad first resets the controls with Activar.
' PreparaForma then binds countries, applies date and kilometer bounds fetched through
' UbicacionLimites, and calls CargaForma, which fills the controls from a new or stored Ubicacion.
' Chained SelectedValueChanged handlers rebind the address combos level by level from
' CatalogosController, and a modal search dialog can import an existing address. Guardar validates
' a string dictionary built from the controls before GuardarInformacion copies them into the
' shared _ubicacion, saves it and raises ModificacionExitosa on success.
Imports System.Text
Imports torreVio.CreacionCartaPorte
Imports lib_r.Datos
Public Class frmUbicacion
    ''' <summary>
    ''' Raised only after GuardaUbicacion returns True, passing the controller's transfer and carta
    ''' porte keys so the listener can reload whatever shows this location.
    ''' </summary>
    Public Event ModificacionExitosa(ByVal llaveTraslado As String, ByVal llaveCartaPorte As String)

    Private _controller As CartaPorteController
    Private _catalogoSat As CatalogosController
    ''' <summary>
    ''' Type code. "OR" hides the distance control and skips limit loading. "DE" and "DI" take their
    ''' bounds from UbicacionLimites. GuardarInformacion derives EsOrigen and EsDestino from this
    ''' value.
    ''' </summary>
    Private _tipoUbicacion As String
    ''' <summary>
    ''' Working model. CargaForma assigns it, UbicacionesImportar writes ids into it, and
    ''' GuardarInformacion fills and saves it, so it must exist before an import or a save.
    ''' </summary>
    Private _ubicacion As Ubicacion
    Private _utils As Utils
    ''' <summary>
    ''' An empty id means a new location. PreparaForma passes "" to UbicacionLimites in that case.
    ''' </summary>
    Private _idUbicacion As String
    ''' <summary>
    ''' When True, CargaForma loads through UbicacionCarga even if the id is empty.
    ''' </summary>
    Private _di As Boolean
    ''' <summary>
    ''' Chains to the three-argument constructor, which forces _di to False, then stores di last so
    ''' the caller's flag is the one kept.
    ''' </summary>
    Sub New(ByVal controller As CartaPorteController, ByVal tipoUbicacion As String, ByVal idUbicacion As String, di As Boolean)
        Me.New(controller, tipoUbicacion, idUbicacion)
        _controller = controller
        _tipoUbicacion = tipoUbicacion
        _idUbicacion = idUbicacion
        _di = di
    End Sub
    ''' <summary>
    ''' Reuses the base setup, then records the id. _di stays False, so an empty id here still
    ''' produces a new location.
    ''' </summary>
    Sub New(ByRef controller As CartaPorteController, ByRef tipoUbi As String, ByRef idUbicacion As String)
        Me.New(controller, tipoUbi)
        _idUbicacion = idUbicacion
        _di = False
    End Sub
    ''' <summary>
    ''' Builds the designer controls before anything touches them, then creates the catalog and
    ''' Utils helpers that every other method relies on.
    ''' </summary>
    Sub New(ByRef controller As CartaPorteController, ByRef tipoUbi As String)
        InitializeComponent()
        _controller = controller
        _tipoUbicacion = tipoUbi
        _catalogoSat = New CatalogosController
        _idUbicacion = String.Empty
        _utils = New Utils
        _di = False
    End Sub
    ''' <summary>
    ''' Order matters: Activar binds the combos and sets defaults first, then PreparaForma applies
    ''' limits and CargaForma overwrites the defaults with real data.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        Call MyBase.OnLoad(e)
        Call Activar()
        Call PreparaForma()
    End Sub
    ''' <summary>
    ''' Limits are applied before CargaForma assigns values, so loaded dates and distances are
    ''' checked against them. Selecting "MEX" starts the combo chain so states exist before any data
    ''' is loaded.
    ''' </summary>
    Private Sub PreparaForma()
        Call BindUbicacion(_catalogoSat.OPCION_PAISES, cbPais)
        cbPais.SelectedValue = "MEX"
        ' A minimum of 1 matches the 1 that Activar sets and the 1 that CargaForma uses for
        ' origins.
        nupKmRecorridos.Minimum = 1
        txtDescripcionRegimenFiscal.Enabled = False
        If _tipoUbicacion.Equals("OR") Then
            lblKmRecorridos.Visible = False
            nupKmRecorridos.Visible = False
        Else
            lblKmRecorridos.Visible = True
            nupKmRecorridos.Visible = True
        End If
        ' Only non-origin types have bounds. They are read for the current carta porte, and the
        ' empty id stands for a location not yet stored.
        If Not _tipoUbicacion.Equals("OR") Then
            Dim ds As DataSet = Nothing
            If String.IsNullOrWhiteSpace(_idUbicacion) Then
                ds = _controller.UbicacionLimites(_controller.LlaveGeneradaCartaPorte, "")
            Else
                ds = _controller.UbicacionLimites(_controller.LlaveGeneradaCartaPorte, _idUbicacion)
            End If
            ' Table 0 carries the earliest allowed date. "DE" uses it as the lower date bound and
            ' caps the distance at 3000 km.
            Dim dtLimites As DataTable = ds.Tables(0)
            If _tipoUbicacion.Equals("DE") Then
                dtFechaLlegadaSalida.MinDate = Date.Parse(dtLimites.Rows(0)("FechaSalidaLlegada"))
                nupKmRecorridos.Maximum = 3000
            ElseIf _tipoUbicacion.Equals("DI") Then
                dtFechaLlegadaSalida.MinDate = Date.Parse(dtLimites.Rows(0)("FechaSalidaLlegada"))
                dtFechaLlegadaSalida.MaxDate = Date.Parse(ds.Tables(1).Rows(0)("FechaSalidaLlegada"))
                nupKmRecorridos.Maximum = CDec(ds.Tables(2).Rows(0)("distanciaDisponible"))
            End If
        End If
        Call CargaForma(_idUbicacion)
    End Sub
    ''' <summary>
    ''' Gets the model, then copies each field to its control. It relies on the bounds and bound
    ''' combos that PreparaForma prepared first.
    ''' </summary>
    Public Sub CargaForma(ByRef idUbicacion As String)
        ' A new model comes from ObtenNuevaUbicacion unless _di is set. Otherwise the stored one
        ' is read using the field _idUbicacion.
        If String.IsNullOrWhiteSpace(idUbicacion) And Not _di Then
            _ubicacion = _controller.ObtenNuevaUbicacion(_tipoUbicacion)
        Else
            _ubicacion = _controller.UbicacionCarga(_controller.LlaveGeneradaCartaPorte, _idUbicacion)
        End If

        ' Radio buttons come before the text boxes because their handlers (ToggleImportar,
        ' TogglePersona) clear surnames and numbers. Setting the text afterwards keeps the loaded
        ' values.
        rbCliente.Checked = _ubicacion.EsCliente
        rbSucursal.Checked = _ubicacion.EsSucursal
        rbPersonalizado.Checked = _ubicacion.EsPersonalizado

        rbPersonaFisica.Checked = _ubicacion.EsPersonaFisica
        rbPersonaMoral.Checked = _ubicacion.EsPersonaMoral
        rbExtranjero.Checked = _ubicacion.EsExtranjero
        txtRfc.Text = _ubicacion.Rfc
        txtNombre.Text = _ubicacion.NombreRazonSocial
        txtApPaterno.Text = _ubicacion.ApellidoPaterno
        txtApMaterno.Text = _ubicacion.ApellidoMaterno
        txtRegimenFiscal.Text = _ubicacion.RegimenFiscal
        txtNumRegidTrib.Text = _ubicacion.NumRegIdTrib
        txtCPDomicilioFiscal.Text = _ubicacion.CodigoPostalResidenciaFiscal
        cbResidenciaFiscal.SelectedValue = _ubicacion.ResidenciaFiscal


        'Hacer que modifique el primer dateTime piker a la fecha inicial cuando se esta modificando la última activa
        If _ubicacion.FechaSalidaLlegada < dtFechaLlegadaSalida.MinDate Then
            dtFechaLlegadaSalida.MinDate = _ubicacion.FechaSalidaLlegada
        End If

        ' MinDate was lowered above when needed. Assigning a date earlier than MinDate would make
        ' the DateTimePicker throw.
        dtFechaLlegadaSalida.Value = _ubicacion.FechaSalidaLlegada
        dtFechaLlegadaSalida.Value = _ubicacion.FechaSalidaLlegada


        txtHoraLlegadaSalida.Text = _ubicacion.HoraSalidaLlegada
        ' Origins always show 1 km, since their control is hidden. Other types show the stored
        ' distance, which has to lie between the Minimum and Maximum set in PreparaForma, or the
        ' NumericUpDown throws.
        nupKmRecorridos.Value = IIf(_ubicacion.EsOrigen, 1, _ubicacion.DistanciaRecorrida)
        ' Assigned top-down so each SelectedValueChanged rebinds the next combo before that
        ' combo's value is set. Country is set, then states load, then the state is set, and so
        ' on.
        cbPais.SelectedValue = _ubicacion.Pais
        cbEstado.SelectedValue = _ubicacion.Estado
        cbMunicipio.SelectedValue = _ubicacion.Municipio
        cbLocalidad.SelectedValue = _ubicacion.Localidad
        cbCodigoPostal.SelectedValue = _ubicacion.CodigoPostal
        cbColonia.SelectedValue = _ubicacion.Colonia
        ' The "sin número" boxes are set first. Checking one writes "SN" into its text box, and
        ' the IIf below keeps that text instead of the stored number.
        snNoExt.Checked = _ubicacion.SinNumExt
        snNoInt.Checked = _ubicacion.SinNumInt
        txtNoExt.Text = IIf(snNoExt.Checked, txtNoExt.Text, _ubicacion.NumExt)
        txtNoInt.Text = IIf(snNoInt.Checked, txtNoInt.Text, _ubicacion.NumInt)
        txtCalle.Text = _ubicacion.Calle
        txtReferencia.Text = _ubicacion.Referencia
    End Sub

#Region "Cambios formas"
    ''' <summary>
    ''' Importing is offered for client and branch locations. A custom location is typed by hand, so
    ''' the search button is disabled.
    ''' </summary>
    Private Sub ToggleImportar()
        If rbPersonalizado.Checked Then
            btnBuscarUbicacion.Enabled = False
        Else
            btnBuscarUbicacion.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Applies the required and optional rules for each person type. Individuals and foreigners
    ''' need both surnames. Only foreigners need the tax registration number and may change the
    ''' fiscal residence. The other types get residence fixed to "MEX" and disabled. Each branch
    ''' clears the affected boxes, so switching type erases what was typed there.
    ''' </summary>
    Private Sub TogglePersona()
        If rbPersonaFisica.Checked Then
            Call _utils.MarcaObligatorio(lblApPaterno)
            Call _utils.MarcaObligatorio(lblApMaterno)
            Call _utils.LimpiaActivaTextbox(txtApPaterno)
            Call _utils.LimpiaActivaTextbox(txtApMaterno)
            Call _utils.MarcaOpcional(lblNumRegIdTrib)
            Call _utils.LimpiaDesactivaTextbox(txtNumRegidTrib)
            Call _utils.MarcaOpcional(lblResidenciaFiscal)
            cbResidenciaFiscal.SelectedValue = "MEX"
            cbResidenciaFiscal.Enabled = False
        ElseIf rbPersonaMoral.Checked Then
            Call _utils.MarcaOpcional(lblApPaterno)
            Call _utils.MarcaOpcional(lblApMaterno)
            Call _utils.LimpiaDesactivaTextbox(txtApPaterno)
            Call _utils.LimpiaDesactivaTextbox(txtApMaterno)
            Call _utils.MarcaOpcional(lblNumRegIdTrib)
            Call _utils.LimpiaDesactivaTextbox(txtNumRegidTrib)
            Call _utils.MarcaOpcional(lblResidenciaFiscal)
            cbResidenciaFiscal.SelectedValue = "MEX"
            cbResidenciaFiscal.Enabled = False
        ElseIf rbExtranjero.Checked Then
            Call _utils.MarcaObligatorio(lblApPaterno)
            Call _utils.MarcaObligatorio(lblApMaterno)
            Call _utils.LimpiaActivaTextbox(txtApPaterno)
            Call _utils.LimpiaActivaTextbox(txtApMaterno)
            Call _utils.MarcaObligatorio(lblNumRegIdTrib)
            Call _utils.LimpiaActivaTextbox(txtNumRegidTrib)
            Call _utils.MarcaObligatorio(lblResidenciaFiscal)
            cbResidenciaFiscal.SelectedValue = "MEX"
            cbResidenciaFiscal.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Reads the key currently selected at every address level and asks the catalog for the rows of
    ''' the level named by opcion, then rebinds the target combo. Because all six keys are sent, the
    ''' catalog decides which ones filter the result.
    ''' </summary>
    Private Sub BindUbicacion(ByRef opcion As Integer, ByRef cb As ComboBox)
        Dim cvePais As String = _utils.ObtenValorCombobox(cbPais)
        Dim cveEstado As String = _utils.ObtenValorCombobox(cbEstado)
        Dim cveMunicipio As String = _utils.ObtenValorCombobox(cbMunicipio)
        Dim cveLocalidad As String = _utils.ObtenValorCombobox(cbLocalidad)
        Dim cveCodigoPostal As String = _utils.ObtenValorCombobox(cbCodigoPostal)
        Dim cveColonia As String = _utils.ObtenValorCombobox(cbColonia)
        Dim dt As DataTable = _
            _catalogoSat.ObtenUbicacion(cvePais,
                                        cveEstado,
                                        cveMunicipio,
                                        cveLocalidad,
                                        cveCodigoPostal,
                                        opcion)
        Call _utils.BindCombobox(cb, dt)
    End Sub
    ''' <summary>
    ''' Each of the three origin radios re-evaluates the search button when its state flips.
    ''' </summary>
    Private Sub rbCliente_CheckedChanged(sender As Object, e As EventArgs) Handles rbCliente.CheckedChanged
        Call ToggleImportar()
    End Sub
    Private Sub rbSucursal_CheckedChanged(sender As Object, e As EventArgs) Handles rbSucursal.CheckedChanged
        Call ToggleImportar()
    End Sub
    Private Sub rbPersonalizado_CheckedChanged(sender As Object, e As EventArgs) Handles rbPersonalizado.CheckedChanged
        Call ToggleImportar()
    End Sub
    ''' <summary>
    ''' A single handler serves all three person types. It fires for every button whose state
    ''' changes, and TogglePersona reads whichever button is checked at that moment.
    ''' </summary>
    Private Sub TipoPersonaCheckedChanged(sender As Object, e As EventArgs) Handles rbExtranjero.CheckedChanged, rbPersonaMoral.CheckedChanged, rbPersonaFisica.CheckedChanged
        Call TogglePersona()
    End Sub
    ''' <summary>
    ''' First link of the chain: a new country rebinds the states. Each later handler rebinds the
    ''' next level, so one change ripples down to neighborhoods.
    ''' </summary>
    Private Sub cbPais_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbPais.SelectedValueChanged
        Call BindUbicacion(_catalogoSat.OPCION_ESTADOS, cbEstado)
    End Sub
    ''' <summary>
    ''' A state feeds both the municipality list and the locality list.
    ''' </summary>
    Private Sub cbEstado_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbEstado.SelectedValueChanged
        Call BindUbicacion(_catalogoSat.OPCION_MUNICIPIOS, cbMunicipio)
        Call BindUbicacion(_catalogoSat.OPCION_LOCALIDADES, cbLocalidad)
    End Sub
    ''' <summary>
    ''' A municipality change narrows the postal codes.
    ''' </summary>
    Private Sub cbMunicipio_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbMunicipio.SelectedValueChanged
        Call BindUbicacion(_catalogoSat.OPCION_CODIGO_POSTAL, cbCodigoPostal)
    End Sub
    ''' <summary>
    ''' A locality change also rebinds postal codes, so the list reflects whichever of the two
    ''' changed last.
    ''' </summary>
    Private Sub cbLocalidad_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbLocalidad.SelectedValueChanged
        Call BindUbicacion(_catalogoSat.OPCION_CODIGO_POSTAL, cbCodigoPostal)
    End Sub
    ''' <summary>
    ''' A postal code change rebinds neighborhoods, the last level of the chain.
    ''' </summary>
    Private Sub cbCodigoPostal_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbCodigoPostal.SelectedValueChanged
        Call BindUbicacion(_catalogoSat.OPCION_COLONIA, cbColonia)
    End Sub
    Private Sub cbColonia_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbColonia.SelectedValueChanged
    End Sub
#End Region

#Region "Búsqueda ubicaciones"

    ''' <summary>
    ''' Opens the shared search dialog in "UBICACIONES" mode and wires this form's handlers to each
    ''' of its events. ShowDialog blocks, so any import has finished before Dispose runs.
    ''' </summary>
    Private Sub btnBuscarUbicacion_Click(sender As Object, e As EventArgs) Handles btnBuscarUbicacion.Click
        Dim frm As frmModalBusquedaCartaPorte = New frmModalBusquedaCartaPorte("UBICACIONES")
        AddHandler frm.FormaCargada, New frmModalBusquedaCartaPorte.FormaCargadaEventHandler(AddressOf UbicacionesFormaCargada)
        AddHandler frm.FiltroUnoCambio, New frmModalBusquedaCartaPorte.FiltroUnoCambioEventHandler(AddressOf UbicacionesFiltroUnoCambio)
        AddHandler frm.FiltroDosCambio, New frmModalBusquedaCartaPorte.FiltroDosCambioEventHandler(AddressOf UbicacionesFiltroDosCambio)
        AddHandler frm.Seleccionar, New frmModalBusquedaCartaPorte.SeleccionarEventHandler(AddressOf UbicacionesSeleccionar)
        AddHandler frm.Cancelar, New frmModalBusquedaCartaPorte.CancelarEventHandler(AddressOf UbicacionesCancelar)
        AddHandler frm.Cerrar, New frmModalBusquedaCartaPorte.CerrarEventHandler(AddressOf UbicacionesCerrar)
        AddHandler frm.Busqueda, New frmModalBusquedaCartaPorte.BusquedaEventHandler(AddressOf UbicacionesBusqueda)
        AddHandler frm.Seleccionado, New frmModalBusquedaCartaPorte.SeleccionadoEventHandler(AddressOf UbicacionesSeleccionado)
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Labels the three filters. Type and company lists come from the user's allowed filters, with
    ''' "-01" for keys that are not specified. Branch stays cleared and disabled until a company is
    ''' picked. Type preselects "SUCURSAL" when the branch option is on, and "CLIENTE" otherwise.
    ''' </summary>
    Public Sub UbicacionesFormaCargada(ByRef grid As DataGridView, ByRef lblFiltro1 As Label, ByRef cbFiltro1 As ComboBox, ByRef lblFiltro2 As Label, ByRef cbFiltro2 As ComboBox, ByRef lblFiltro3 As Label, ByRef cbFiltro3 As ComboBox, ByRef lblSugerencia As Label, ByRef txtSugerencia As TextBox)
        lblFiltro1.Text = "Tipo"
        lblFiltro2.Text = "Empresa"
        lblFiltro3.Text = "Sucursal"

        Call _utils.LimpiaDesactivaCombobox(cbFiltro3)
        Call _utils.BindCombobox(cbFiltro1, _controller.FiltrosUsuario(NetVariables.Glb_Usuario, "-01", "-01", "-01", _controller.FILTRO_TIPO_DOMICILIO))
        Call _utils.BindCombobox(cbFiltro2, _controller.FiltrosUsuario(NetVariables.Glb_Usuario, "-01", "-01", "-01", _controller.FILTRO_EMPRESA))
        cbFiltro1.SelectedValue = IIf(rbSucursal.Checked, "SUCURSAL", "CLIENTE")
        lblSugerencia.Text = "Nombre/Razón social/RFC"
        txtSugerencia.Text = String.Empty
    End Sub
    ''' <summary>
    ''' The branch list depends only on the company key. A company of "-01" means none is chosen, so
    ''' the branch combo is cleared and disabled. Otherwise the branches for that company are
    ''' loaded.
    ''' </summary>
    Public Sub UbicacionesFiltroUnoCambio(ByRef lblFiltro1 As Label, ByRef cbFiltro1 As ComboBox, ByRef lblFiltro2 As Label, ByRef cbFiltro2 As ComboBox, ByRef lblFiltro3 As Label, ByRef cbFiltro3 As ComboBox)
        Dim cveFiltro2 As String = _utils.ObtenValorCombobox(cbFiltro2)
        If cveFiltro2.Equals("-01") Then
            Call _utils.LimpiaDesactivaCombobox(cbFiltro3)
            Exit Sub
        Else
            Call _utils.BindCombobox(cbFiltro3, _controller.FiltrosUsuario(NetVariables.Glb_Usuario, "-01", cveFiltro2, "-01", _controller.FILTRO_SUCURSAL))
        End If
    End Sub
    ''' <summary>
    ''' Same rule when the company changes: branches reload for the chosen company or are cleared
    ''' for "-01".
    ''' </summary>
    Public Sub UbicacionesFiltroDosCambio(ByRef lblFiltro2 As Label, ByRef cbFiltro2 As ComboBox, ByRef lblFiltro3 As Label, ByRef cbFiltro3 As ComboBox)
        Dim cveFiltro2 As String = _utils.ObtenValorCombobox(cbFiltro2)
        If cveFiltro2.Equals("-01") Then
            Call _utils.LimpiaDesactivaCombobox(cbFiltro3)
            Exit Sub
        Else
            Call _utils.BindCombobox(cbFiltro3, _controller.FiltrosUsuario(NetVariables.Glb_Usuario, "-01", cveFiltro2, "-01", _controller.FILTRO_SUCURSAL))
        End If
    End Sub
    ''' <summary>
    ''' Rejects search text longer than 100 characters before any query runs. It then fetches
    ''' addresses that match type, company, branch and text.
    ''' </summary>
    Public Sub UbicacionesBusqueda(ByRef grid As DataGridView, ByRef cbFiltro1 As ComboBox, ByRef cbFiltro2 As ComboBox, ByRef cbFiltro3 As ComboBox, ByRef txtSugerencia As TextBox)
        Dim cveSugerencia As String = _utils.ObtenValorTextbox(txtSugerencia)
        If cveSugerencia.Length > 100 Then
            MsgBox("El texto de sugerencia no puede exceder los 100 caracteres de longitud", MsgBoxStyle.Exclamation Or MsgBoxStyle.ApplicationModal, "Error (Búsqueda)")
            Exit Sub
        End If
        Dim tipoUbi As String = _utils.ObtenValorCombobox(cbFiltro1)
        Dim empresa As String = _utils.ObtenValorCombobox(cbFiltro2)
        Dim sucursal As String = _utils.ObtenValorCombobox(cbFiltro3)
        Dim dt As DataTable = _controller.DomiciliosCatalogo(NetVariables.Glb_Usuario, tipoUbi, empresa, sucursal, cveSugerencia)
        ' Detaching the old source first drops the columns generated by the previous search before
        ' new ones are created.
        grid.DataSource = Nothing
        Call _utils.ConfiguraGrid(grid)
        grid.AutoGenerateColumns = True
        grid.DataSource = dt
        ' Every column is hidden and locked, then only seven display columns are shown. The hidden
        ' ones stay in the row so UbicacionesImportar can read them.
        For Each columna As DataGridViewColumn In grid.Columns
            columna.Visible = False
            columna.ReadOnly = True
        Next
        grid.Columns("rfc").Visible = True
        grid.Columns("nombreRazonSocial").Visible = True
        grid.Columns("apPaterno").Visible = True
        grid.Columns("apMaterno").Visible = True
        grid.Columns("calle").Visible = True
        grid.Columns("codigoPostal").Visible = True
        grid.Columns("sucursal").Visible = True
    End Sub
    ''' <summary>
    ''' Needs a selected row. After importing, closing the dialog lets ShowDialog return in
    ''' btnBuscarUbicacion_Click.
    ''' </summary>
    Private Sub UbicacionesSeleccionar(ByRef grid As DataGridView, ByRef sender As frmModalBusquedaCartaPorte)
        If grid.SelectedRows.Count = 0 Then
            MsgBox("No se ha seleccionado ningún elemento", MsgBoxStyle.Exclamation, "Error (Selecciona elemento)")
            Exit Sub
        End If
        Call UbicacionesImportar(grid)
        sender.Close()
    End Sub
    ''' <summary>
    ''' Copies the first selected row into the controls, in the same order CargaForma uses. Person
    ''' and origin radios go first because their toggles clear fields, then the text boxes, then the
    ''' address combos from country down so each level is rebound before its value is set.
    ''' </summary>
    Private Sub UbicacionesImportar(ByRef grid As DataGridView)
        Dim row As DataGridViewRow = grid.SelectedRows(0)
        ' Each cell is converted implicitly to the local's type. Every column named here must be
        ' present in the DomiciliosCatalogo result.
        Dim esPersonaFisica As Boolean = row.Cells("esPersonaFisica").Value
        Dim esPersonaMoral As Boolean = row.Cells("esPersonaMoral").Value
        Dim esExtranjero As Boolean = row.Cells("esExtranjero").Value
        Dim rfc As String = row.Cells("rfc").Value
        Dim nombreRazonSocial As String = row.Cells("nombreRazonSocial").Value
        Dim apPaterno As String = row.Cells("apPaterno").Value
        Dim apMaterno As String = row.Cells("apMaterno").Value
        Dim regimenFiscal As String = row.Cells("regimenFiscal").Value
        Dim cpDomicilioFiscal As String = row.Cells("codigoPostalResidenciaFiscal").Value
        Dim resFis As String = row.Cells("residenciaFiscal").Value
        Dim esTerritorioExtranjero As Boolean = row.Cells("esTerritorioExtranjero").Value
        Dim esTerritorioNacional As Boolean = row.Cells("esTerritorioNacional").Value
        Dim esCliente As Boolean = row.Cells("esCliente").Value
        Dim esSucursal As Boolean = row.Cells("esSucursal").Value
        Dim idCliente As Integer = row.Cells("idCliente").Value
        Dim calle As String = row.Cells("calle").Value
        Dim numExterior As String = row.Cells("numeroExterior").Value
        Dim sinNumExt As Boolean = row.Cells("sinNumeroExterior").Value
        Dim numInterior As String = row.Cells("numeroInterior").Value
        Dim sinNumInt As Boolean = row.Cells("sinNumeroInterior").Value
        Dim colonia As String = row.Cells("colonia").Value
        Dim localidad As String = row.Cells("localidad").Value
        Dim municipio As String = row.Cells("municipio").Value
        Dim estado As String = row.Cells("estado").Value
        Dim pais As String = row.Cells("pais").Value
        Dim referencia As String = row.Cells("referencia").Value
        Dim cp As String = row.Cells("codigoPostal").Value
        Dim empresa As String = row.Cells("empresa").Value
        Dim sucursal As String = row.Cells("sucursal").Value
        rbPersonaFisica.Checked = esPersonaFisica
        rbPersonaMoral.Checked = esPersonaMoral
        rbExtranjero.Checked = esExtranjero
        txtRfc.Text = rfc
        txtNombre.Text = nombreRazonSocial
        txtApPaterno.Text = apPaterno
        txtApMaterno.Text = apMaterno
        txtRegimenFiscal.Text = regimenFiscal
        txtCPDomicilioFiscal.Text = cpDomicilioFiscal
        cbResidenciaFiscal.SelectedValue = resFis
        rbCliente.Checked = esCliente
        rbSucursal.Checked = esSucursal
        txtCalle.Text = calle
        snNoExt.Checked = sinNumExt
        snNoInt.Checked = sinNumInt
        ' With "sin número" checked, the box already holds "SN" from the checkbox handler. The
        ' stored number is copied only when the flag is off.
        If Not sinNumExt Then txtNoExt.Text = numExterior
        If Not sinNumInt Then txtNoInt.Text = numInterior
        cbPais.SelectedValue = pais
        cbEstado.SelectedValue = estado
        cbMunicipio.SelectedValue = municipio
        cbLocalidad.SelectedValue = localidad
        cbCodigoPostal.SelectedValue = cp
        cbColonia.SelectedValue = colonia
        txtReferencia.Text = referencia

        ' These ids have no control, so they go straight into the model. GuardarInformacion later
        ' replaces IdCliente with -1 for non-clients, and the company and branch with session
        ' values for custom locations.
        _ubicacion.IdCliente = idCliente
        _ubicacion.IdEmpresa = empresa
        _ubicacion.IdSucursal = sucursal
    End Sub
    Private Sub UbicacionesCancelar(ByRef sender As frmModalBusquedaCartaPorte)
        sender.Close()
    End Sub
    ''' <summary>
    ''' Runs as the dialog closes and detaches handlers attached when it opened. A new delegate to
    ''' the same method and target compares equal, so RemoveHandler finds the original.
    ''' </summary>
    Private Sub UbicacionesCerrar(ByRef sender As frmModalBusquedaCartaPorte)
        RemoveHandler sender.FormaCargada, New frmModalBusquedaCartaPorte.FormaCargadaEventHandler(AddressOf UbicacionesFormaCargada)
        RemoveHandler sender.FiltroUnoCambio, New frmModalBusquedaCartaPorte.FiltroUnoCambioEventHandler(AddressOf UbicacionesFiltroUnoCambio)
        RemoveHandler sender.FiltroDosCambio, New frmModalBusquedaCartaPorte.FiltroDosCambioEventHandler(AddressOf UbicacionesFiltroDosCambio)
        RemoveHandler sender.Seleccionar, New frmModalBusquedaCartaPorte.SeleccionarEventHandler(AddressOf UbicacionesSeleccionar)
        RemoveHandler sender.Cancelar, New frmModalBusquedaCartaPorte.CancelarEventHandler(AddressOf UbicacionesCancelar)
        RemoveHandler sender.Cerrar, New frmModalBusquedaCartaPorte.CerrarEventHandler(AddressOf UbicacionesCerrar)
        RemoveHandler sender.Seleccionado, New frmModalBusquedaCartaPorte.SeleccionadoEventHandler(AddressOf UbicacionesSeleccionado)
    End Sub
    ''' <summary>
    ''' Shows a preview of the selection. For an individual, the name and both surnames are joined
    ''' by spaces ("nombre apPaterno apMaterno"). For a legal entity, only the name is shown. With
    ''' no row selected, the box is cleared.
    ''' </summary>
    Private Sub UbicacionesSeleccionado(ByRef grid As DataGridView, ByRef txtSeleccionado As TextBox)
        If grid.SelectedRows.Count = 0 Then
            txtSeleccionado.Text = String.Empty
            Exit Sub
        End If
        Dim row As DataGridViewRow = grid.SelectedRows(0)
        Dim persFisca As Boolean = row.Cells("esPersonaFisica").Value
        Dim persMoral As Boolean = row.Cells("esPersonaMoral").Value
        If persFisca Then
            txtSeleccionado.Text = String.Format("{0} {1} {2}", row.Cells("nombreRazonSocial").Value.ToString, row.Cells("apPaterno").Value.ToString, row.Cells("apMaterno").Value.ToString)
        ElseIf persMoral Then
            txtSeleccionado.Text = row.Cells("nombreRazonSocial").Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Checking clears and disables the interior number, then writes "SN". Unchecking clears and
    ''' re-enables the box for typing. Both the dictionary and the model read whatever text ends up
    ''' there.
    ''' </summary>
    Private Sub sbNoInt_CheckedChanged(sender As Object, e As EventArgs) Handles snNoInt.CheckedChanged
        If snNoInt.Checked Then
            Call _utils.LimpiaDesactivaTextbox(txtNoInt)
            txtNoInt.Text = "SN"
        Else
            Call _utils.LimpiaActivaTextbox(txtNoInt)
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the exterior number: "SN" while checked, an empty editable box while
    ''' unchecked.
    ''' </summary>
    Private Sub snNoExt_CheckedChanged(sender As Object, e As EventArgs) Handles snNoExt.CheckedChanged
        If snNoExt.Checked Then
            Call _utils.LimpiaDesactivaTextbox(txtNoExt)
            txtNoExt.Text = "SN"
        Else
            Call _utils.LimpiaActivaTextbox(txtNoExt)
        End If
    End Sub

#End Region

#Region "Validación, Guardado, carga"
    ''' <summary>
    ''' Entry point for saving. The "UBICACION" validator collects messages in sb, and nothing is
    ''' written unless Validar returns True.
    ''' </summary>
    Public Sub Guardar()
        Dim diccionario As Dictionary(Of String, String) = PreparaDiccionario()
        Dim sb As StringBuilder = New StringBuilder
        If _controller.ObtenValidador("UBICACION").Validar(diccionario, sb) Then
            Call GuardarInformacion()
        Else
            MsgBox("Se encontraron los siguientes errores al validar: " & Environment.NewLine & sb.ToString, MsgBoxStyle.Exclamation Or MsgBoxStyle.ApplicationModal, "Error (Validar datos)")
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Builds the validator's input as strings keyed by identifier names. Flags become
    ''' Boolean.TrueString or FalseString, that is "True" or "False". Dictionary.Add throws on a
    ''' repeated key, so every identifier used must be distinct.
    ''' </summary>
    Private Function PreparaDiccionario() As Dictionary(Of String, String)
        Dim diccionario As Dictionary(Of String, String) = New Dictionary(Of String, String)
        Dim id As Identificadores.Ubicacion = New Identificadores.Ubicacion

        diccionario.Add(id.EsPersonaFisica, IIf(rbPersonaFisica.Checked, Boolean.TrueString, Boolean.FalseString))
        diccionario.Add(id.EsPersonaMoral, IIf(rbPersonaMoral.Checked, Boolean.TrueString, Boolean.FalseString))
        diccionario.Add(id.EsExtranjero, IIf(rbExtranjero.Checked, Boolean.TrueString, Boolean.FalseString))
        diccionario.Add(id.RFC, _utils.ObtenValorTextbox(txtRfc))
        diccionario.Add(id.NombreRazonSocial, _utils.ObtenValorTextbox(txtNombre))
        diccionario.Add(id.ApellidoPaterno, _utils.ObtenValorTextbox(txtApPaterno))
        diccionario.Add(id.ApellidoMaterno, _utils.ObtenValorTextbox(txtApMaterno))
        diccionario.Add(id.RegimenFiscal, _utils.ObtenValorTextbox(txtRegimenFiscal))
        diccionario.Add(id.DescripcionRegimenFiscal, _utils.ObtenValorTextbox(txtDescripcionRegimenFiscal))

        diccionario.Add(id.NumRegIdTrib, _utils.ObtenValorTextbox(txtNumRegidTrib))
        diccionario.Add(id.DomicilioFiscal, _utils.ObtenValorTextbox(txtCPDomicilioFiscal))
        diccionario.Add(id.ResFis, _utils.ObtenValorCombobox(cbResidenciaFiscal))
        ' The date travels as a short date string formatted in the current culture.
        diccionario.Add(id.FechaLlegadaSalida, dtFechaLlegadaSalida.Value.ToShortDateString)
        diccionario.Add(id.KmRecorridos, nupKmRecorridos.Value.ToString)
        diccionario.Add(id.HoraLlegadaSalida, txtHoraLlegadaSalida.Text)
        diccionario.Add(id.LlaveCartaPorte, _controller.LlaveGeneradaCartaPorte)
        diccionario.Add(id.LlaveTraslado, _controller.LlaveGeneradaTraslado)

        diccionario.Add(id.Pais, _utils.ObtenValorCombobox(cbPais))
        diccionario.Add(id.Estado, _utils.ObtenValorCombobox(cbEstado))
        diccionario.Add(id.Municipio, _utils.ObtenValorCombobox(cbMunicipio))
        diccionario.Add(id.Localidad, _utils.ObtenValorCombobox(cbLocalidad))
        diccionario.Add(id.CP, _utils.ObtenValorCombobox(cbCodigoPostal))
        diccionario.Add(id.Colonia, _utils.ObtenValorCombobox(cbColonia))
        diccionario.Add(id.noExt, _utils.ObtenValorTextbox(txtNoExt))
        diccionario.Add(id.noInt, _utils.ObtenValorTextbox(txtNoInt))
        diccionario.Add(id.SNExt, IIf(snNoExt.Checked, Boolean.TrueString, Boolean.FalseString))
        diccionario.Add(id.SNInt, IIf(snNoInt.Checked, Boolean.TrueString, Boolean.FalseString))
        diccionario.Add(id.Calle, _utils.ObtenValorTextbox(txtCalle))
        diccionario.Add(id.Referencia, _utils.ObtenValorTextbox(txtReferencia))

        diccionario.Add(id.Tipo, _tipoUbicacion)

        ' Bounds are re-read using the model's own id, so validation compares against current
        ' data. "DE" adds the start date and time from table 0. "DI" also adds the end date and
        ' time from table 1 and the remaining kilometers from table 2.
        Dim ds As DataSet = _controller.UbicacionLimites(_controller.LlaveGeneradaCartaPorte, _ubicacion.IdUbicacion)
        Dim ubicacionPrincipal As DataTable = ds.Tables(0)

        If _tipoUbicacion.Equals("DE") Then
            ' The row cell is an Object, and VB converts it implicitly to String for Add.
            diccionario.Add(id.FechaInicio, ubicacionPrincipal.Rows(0)("FechaSalidaLlegada"))
            diccionario.Add(id.HoraInicio, ubicacionPrincipal.Rows(0)("HoraSalidaLlegada"))
        ElseIf _tipoUbicacion.Equals("DI") Then
            Dim ubicacionSecundaria As DataTable = ds.Tables(1)
            Dim ultimoDisponible As DataTable = ds.Tables(2)
            diccionario.Add(id.FechaInicio, ubicacionPrincipal.Rows(0)("FechaSalidaLlegada"))
            diccionario.Add(id.HoraInicio, ubicacionPrincipal.Rows(0)("HoraSalidaLlegada"))
            diccionario.Add(id.FechaFin, ubicacionSecundaria.Rows(0)("FechaSalidaLlegada"))
            diccionario.Add(id.HoraFin, ubicacionSecundaria.Rows(0)("HoraSalidaLlegada"))
            diccionario.Add(id.KmDisponible, ultimoDisponible.Rows(0)("distanciaDisponible"))
        End If

        Return diccionario
    End Function
    ''' <summary>
    ''' Copies every control into _ubicacion, then saves it. Whatever message GuardaUbicacion leaves
    ''' in msg is shown, and an exception becomes a message box instead of propagating out of the
    ''' form.
    ''' </summary>
    Private Sub GuardarInformacion()
        _ubicacion.LlaveGeneradaTraslado = _controller.LlaveGeneradaTraslado
        _ubicacion.LlaveGeneradaCartaPorte = _controller.LlaveGeneradaCartaPorte

        ' Only "OR" counts as origin and only "DE" as destination. A "DI" location leaves both
        ' False.
        _ubicacion.EsOrigen = _tipoUbicacion.Equals("OR")
        _ubicacion.EsDestino = _tipoUbicacion.Equals("DE")

        _ubicacion.EsPersonaFisica = rbPersonaFisica.Checked
        _ubicacion.EsPersonaMoral = rbPersonaMoral.Checked
        _ubicacion.EsExtranjero = rbExtranjero.Checked
        _ubicacion.Rfc = _utils.ObtenValorTextbox(txtRfc)
        _ubicacion.NumRegIdTrib = _utils.ObtenValorTextbox(txtNumRegidTrib)
        _ubicacion.NombreRazonSocial = _utils.ObtenValorTextbox(txtNombre)
        _ubicacion.ApellidoPaterno = _utils.ObtenValorTextbox(txtApPaterno)
        _ubicacion.ApellidoMaterno = _utils.ObtenValorTextbox(txtApMaterno)
        _ubicacion.CodigoPostalResidenciaFiscal = _utils.ObtenValorTextbox(txtCPDomicilioFiscal)
        _ubicacion.ResidenciaFiscal = _utils.ObtenValorCombobox(cbResidenciaFiscal)
        _ubicacion.RegimenFiscal = _utils.ObtenValorTextbox(txtRegimenFiscal)
        _ubicacion.FechaSalidaLlegada = dtFechaLlegadaSalida.Value
        _ubicacion.HoraSalidaLlegada = txtHoraLlegadaSalida.Text
        _ubicacion.DistanciaRecorrida = nupKmRecorridos.Value
        ' Territory follows the foreigner option: extranjero marks foreign territory, and any
        ' other type marks national territory.
        _ubicacion.EsTerritorioExtranjero = rbExtranjero.Checked
        _ubicacion.EsTerritorioNacional = Not rbExtranjero.Checked
        _ubicacion.EsCliente = rbCliente.Checked
        _ubicacion.EsSucursal = rbSucursal.Checked
        _ubicacion.EsPersonalizado = rbPersonalizado.Checked
        ' Custom locations take the session's company and branch. Imported ones keep the ids set
        ' in UbicacionesImportar.
        If _ubicacion.EsPersonalizado Then
            _ubicacion.IdEmpresa = NetVariables.Glb_Id_Empresa
            _ubicacion.IdSucursal = NetVariables.Glb_Id_Sucursal
        End If

        ' -1 marks that no client applies to branch or custom locations.
        If Not _ubicacion.EsCliente Then
            _ubicacion.IdCliente = -1
        End If
        ' Fills the type label only when the model has none, so a loaded location keeps its stored
        ' label. Anything that is not an origin becomes "Destino".
        If String.IsNullOrWhiteSpace(_ubicacion.TipoUbicacion) Then
            If Not _ubicacion.EsOrigen Then
                _ubicacion.TipoUbicacion = "Destino"
            Else
                _ubicacion.TipoUbicacion = "Origen"
            End If
        End If
        _ubicacion.Calle = _utils.ObtenValorTextbox(txtCalle)
        _ubicacion.NumExt = _utils.ObtenValorTextbox(txtNoExt)
        _ubicacion.NumInt = _utils.ObtenValorTextbox(txtNoInt)
        _ubicacion.SinNumExt = snNoExt.Checked
        _ubicacion.SinNumInt = snNoInt.Checked
        _ubicacion.Colonia = _utils.ObtenValorCombobox(cbColonia)
        _ubicacion.Localidad = _utils.ObtenValorCombobox(cbLocalidad)
        _ubicacion.Municipio = _utils.ObtenValorCombobox(cbMunicipio)
        _ubicacion.Estado = _utils.ObtenValorCombobox(cbEstado)
        _ubicacion.Pais = _utils.ObtenValorCombobox(cbPais)
        _ubicacion.Referencia = _utils.ObtenValorTextbox(txtReferencia)
        _ubicacion.CodigoPostal = _utils.ObtenValorCombobox(cbCodigoPostal)

        Dim msg As String = String.Empty
        Dim tipoMensaje As MsgBoxStyle = MsgBoxStyle.OkOnly
        Dim tituloMensaje As String = String.Empty

        Try
            ' The style and title follow the returned flag. Only a True result raises
            ' ModificacionExitosa.
            Dim exito As Boolean = _controller.GuardaUbicacion(_ubicacion, NetVariables.Glb_Usuario, NetVariables.Glb_Id_Empresa, "", msg)
            tipoMensaje = IIf(exito, MsgBoxStyle.Information, MsgBoxStyle.Exclamation)
            tituloMensaje = IIf(exito, "Éxito (Guarda ubicacion)", "Error (Guarda ubicacion)")
            MsgBox(msg, tipoMensaje, tituloMensaje)
            If exito Then
                RaiseEvent ModificacionExitosa(_controller.LlaveGeneradaTraslado, _controller.LlaveGeneradaCartaPorte)
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error: " & ex.Message, MsgBoxStyle.Exclamation, "Error (Guarda ubicación)")
        End Try

    End Sub
    ''' <summary>
    ''' Looks up the description on every code change, including during loading and importing, so
    ''' the disabled description box stays in step with the code.
    ''' </summary>
    Private Sub txtRegimenFiscal_TextChanged(sender As Object, e As EventArgs) Handles txtRegimenFiscal.TextChanged
        Dim cve As String = _utils.ObtenValorTextbox(txtRegimenFiscal)
        txtDescripcionRegimenFiscal.Text = _catalogoSat.ObtenDescripcionCatalogo(cve, _catalogoSat.CATALOGO_SAT_DESCRIPCION_REGFIS)
    End Sub
#End Region

#Region "Estado forma"
    ''' <summary>
    ''' Puts the form in an editable state: custom location and individual selected, text boxes
    ''' cleared and enabled, today's date at "00:00", and 1 km. One country table is bound to both
    ''' the country and fiscal residence combos.
    ''' </summary>
    Public Sub Activar()
        rbPersonalizado.Checked = True
        rbPersonalizado.Enabled = True
        rbCliente.Enabled = True
        rbSucursal.Enabled = True

        rbPersonaFisica.Checked = True
        rbPersonaFisica.Enabled = True
        rbPersonaMoral.Enabled = True
        rbExtranjero.Enabled = True

        Call _utils.LimpiaActivaTextbox(txtRfc)
        Call _utils.LimpiaActivaTextbox(txtNombre)
        Call _utils.LimpiaActivaTextbox(txtApPaterno)
        Call _utils.LimpiaActivaTextbox(txtApMaterno)
        Call _utils.LimpiaActivaTextbox(txtRegimenFiscal)
        Call _utils.LimpiaActivaTextbox(txtDescripcionRegimenFiscal)
        Call _utils.LimpiaActivaTextbox(txtNumRegidTrib)
        Call _utils.LimpiaActivaTextbox(txtNoExt)
        Call _utils.LimpiaActivaTextbox(txtNoInt)

        dtFechaLlegadaSalida.Enabled = True
        ' PreparaForma has not set any bounds yet, so today is accepted here.
        dtFechaLlegadaSalida.Value = Date.Today
        txtHoraLlegadaSalida.Text = "00:00"
        nupKmRecorridos.Value = 1

        ' "-01" is passed for every key, and only the option selects the country list.
        Dim dtPaises As DataTable = _catalogoSat.ObtenUbicacion("-01", "-01", "-01", "-01", "-01", _catalogoSat.OPCION_PAISES)
        Call _utils.BindCombobox(cbPais, dtPaises)

        Call _utils.BindCombobox(cbResidenciaFiscal, dtPaises)

        ' Checking these runs their handlers, which disable the number boxes just enabled above
        ' and fill them with "SN".
        snNoExt.Checked = True
        snNoInt.Checked = True
        snNoExt.Enabled = True
        snNoInt.Enabled = True
    End Sub
    ''' <summary>
    ''' Opposite of Activar: clears and disables every input while keeping custom location and
    ''' individual selected.
    ''' </summary>
    Public Sub Limpiar()
        rbPersonalizado.Checked = True
        rbPersonalizado.Enabled = False
        rbCliente.Enabled = False
        rbSucursal.Enabled = False

        rbPersonaFisica.Checked = True
        rbPersonaFisica.Enabled = False
        rbPersonaMoral.Enabled = False
        rbExtranjero.Enabled = False

        Call _utils.LimpiaDesactivaTextbox(txtRfc)
        Call _utils.LimpiaDesactivaTextbox(txtNombre)
        Call _utils.LimpiaDesactivaTextbox(txtApPaterno)
        Call _utils.LimpiaDesactivaTextbox(txtApMaterno)
        Call _utils.LimpiaDesactivaTextbox(txtRegimenFiscal)
        Call _utils.LimpiaDesactivaTextbox(txtDescripcionRegimenFiscal)
        Call _utils.LimpiaDesactivaTextbox(txtNumRegidTrib)
        Call _utils.LimpiaDesactivaTextbox(txtNoExt)
        Call _utils.LimpiaDesactivaTextbox(txtNoInt)

        dtFechaLlegadaSalida.Enabled = False
        ' Bounds from PreparaForma may exclude today. MinDate or MaxDate is widened first because
        ' an out-of-range Value would throw.
        If Date.Today < dtFechaLlegadaSalida.MinDate Then
            dtFechaLlegadaSalida.MinDate = Date.Today
        End If
        If Date.Today > dtFechaLlegadaSalida.MaxDate Then
            dtFechaLlegadaSalida.MaxDate = Date.Today
        End If
        dtFechaLlegadaSalida.Value = Date.Today
        dtFechaLlegadaSalida.Value = Date.Today
        txtHoraLlegadaSalida.Text = "00:00"
        nupKmRecorridos.Value = 1

        ' The combos are cleared rather than rebound, so Activar and PreparaForma must run again
        ' before the form is usable for editing.
        Call _utils.LimpiaDesactivaCombobox(cbPais)
        Call _utils.LimpiaDesactivaCombobox(cbEstado)
        Call _utils.LimpiaDesactivaCombobox(cbMunicipio)
        Call _utils.LimpiaDesactivaCombobox(cbLocalidad)
        Call _utils.LimpiaDesactivaCombobox(cbCodigoPostal)
        Call _utils.LimpiaDesactivaCombobox(cbColonia)
        Call _utils.LimpiaDesactivaCombobox(cbResidenciaFiscal)

        ' Checking these writes "SN" into the number boxes through their handlers, and the
        ' checkboxes are then locked.
        snNoExt.Checked = True
        snNoInt.Checked = True
        snNoExt.Enabled = False
        snNoInt.Enabled = False
    End Sub
#End Region

End Class
