' A form for capturing one operator: their nationality and tax identifiers, name, figure type,
' licence number and a cascading address. On load it fills the country and figure-type lists, then
' copies the operator returned by the controller into the controls. Changing a location combo
' reloads the lists below it. Guardar validates a dictionary built from the controls, reloads the
' operator from the controller, overwrites it with the control values and asks the controller to
' save it. The import button opens a search dialog whose events are served by the Operador*
' handlers, which are attached before ShowDialog and detached in OperadorCerrar.
Imports System.Text
Imports torreVio.CreacionCartaPorte.Validacion
Imports torreVio.CreacionCartaPorte.Identificadores
Imports torreVio.CreacionCartaPorte.Filtros


Public Class frmOperador
    Private _controller As CreacionCartaPorte.CartaPorteController
    Private _catalogoController As CreacionCartaPorte.CatalogosController
    Private _utils As CreacionCartaPorte.Utils
    ''' <summary>
    ''' Operator being shown or saved; OperadorCarga fills it when the form loads, and
    ''' OperadorBindCampos replaces it with a fresh controller copy before each save.
    ''' </summary>
    Private _operador As CreacionCartaPorte.Operador

    ''' <summary>
    ''' The save controller is passed in and shared with the caller, while the catalog controller
    ''' and utilities belong to this form alone.
    ''' </summary>
    Public Sub New(ByRef controller As CreacionCartaPorte.CartaPorteController)
        InitializeComponent()
        _controller = controller
        _catalogoController = New CreacionCartaPorte.CatalogosController()
        _utils = New CreacionCartaPorte.Utils()
    End Sub

    ''' <summary>
    ''' PreparaForma runs after the base Load processing, so every list is bound before the
    ''' operator's values are put into the combos.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        PreparaForma()
    End Sub

    ''' <summary>
    ''' This handler serves both radio buttons, so a single toggle can call it twice (once for the
    ''' button that clears, once for the one that sets). ToggleDatosRfc depends only on the final
    ''' state, so repeated calls are harmless.
    ''' </summary>
    Private Sub rbNacionalidad_CheckedChanged(sender As Object, e As EventArgs) Handles rbOperadorMexicano.CheckedChanged,
                                                                                        rbOperadorExtranjero.CheckedChanged
        ToggleDatosRfc()
    End Sub

    ''' <summary>
    ''' Keeps exactly one identifier box usable: a foreign operator gets the NumRegIdTrib box and a
    ''' Mexican operator gets the RFC box. The disabled box is cleared and its label is marked
    ''' optional. If neither button is checked, nothing changes.
    ''' </summary>
    Private Sub ToggleDatosRfc()
        If rbOperadorExtranjero.Checked Then
            _utils.LimpiaDesactivaTextbox(txtRfcOperador)
            _utils.LimpiaActivaTextbox(txtNumRegIdTribFiscOperador)
            _utils.MarcaObligatorio(lblNumRegIdTrib)
            _utils.MarcaOpcional(lblRfc)
        ElseIf rbOperadorMexicano.Checked Then
            _utils.LimpiaDesactivaTextbox(txtNumRegIdTribFiscOperador)
            _utils.LimpiaActivaTextbox(txtRfcOperador)
            _utils.MarcaObligatorio(lblRfc)
            _utils.MarcaOpcional(lblNumRegIdTrib)
        End If
    End Sub

    ''' <summary>
    ''' Binding cbPaisOperador and then selecting "MEX" lets the country handler load the states
    ''' before OperadorCarga assigns saved values. "-01" serves as the "nothing selected" value for
    ''' every filter in this form.
    ''' </summary>
    Private Sub PreparaForma()
        _utils.BindCombobox(cbPaisOperador, _catalogoController.ObtenUbicacion("-01", "-01", "-01", "-01", "-01", _catalogoController.OPCION_PAISES))
        cbPaisOperador.SelectedValue = "MEX"
        _utils.BindCombobox(cbTipoFiguraOperador, _catalogoController.CatalogoTipoFigura())
        cbTipoFiguraOperador.SelectedValue = "-01"
        ' Must come last so each SelectedValue it assigns lands in a combo whose list is already
        ' bound.
        OperadorCarga()
    End Sub

    ''' <summary>
    ''' Nothing is saved unless the validator accepts the dictionary from ObtenDiccionario. After a
    ''' save attempt, the controller's message is shown with an information icon on success and an
    ''' exclamation icon on failure. An exception from the save is reported in a message box and the
    ''' form stays open.
    ''' </summary>
    Public Sub Guardar()
        ' The validator is fetched by the "OPERADOR" key; Validar appends its messages to errores,
        ' and they are shown in a single box when it returns False.
        Dim validador As CreacionCartaPorte.Validacion.IValidador = _controller.ObtenValidador("OPERADOR")
        Dim errores As StringBuilder = New StringBuilder()
        Dim operador = ObtenDiccionario()

        If validador.Validar(operador, errores) Then
            ' Runs only after validation passes, so _operador is rebuilt from the same control
            ' values that were just checked.
            OperadorBindCampos()
            Dim msg = String.Empty
            Dim titulo = String.Empty
            Dim icono As MsgBoxStyle = MsgBoxStyle.OkOnly

            Try
                ' OperadorGuarda fills msg through its second argument; that text is what the user
                ' sees in either outcome.
                Dim result = _controller.OperadorGuarda(_operador, msg)
                ' IIf evaluates both branches and returns Object, which is converted back to the
                ' declared types here.
                icono = IIf(result, MsgBoxStyle.Information, MsgBoxStyle.Exclamation)
                titulo = IIf(result, "Éxito (Guarda operador)", "Error (Actualiza operador)")
                MsgBox(msg, icono, titulo)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Elimina mercancía)")
            End Try
        Else
            MsgBox("Errores al validar: " + Environment.NewLine + errores.ToString(), MsgBoxStyle.Exclamation, "Error (Validar operador)")
        End If
    End Sub

    ''' <summary>
    ''' Radio buttons are set before the identifier text boxes because the toggle they trigger
    ''' clears those boxes; in the reverse order the loaded RFC would be wiped. Location combos are
    ''' set from parent to child, since each assignment reloads the next combo's list before its own
    ''' value is assigned.
    ''' </summary>
    Private Sub OperadorCarga()
        _operador = _controller.OperadorCarga()

        rbOperadorMexicano.Checked = _operador.EsTransportistaNacional
        rbOperadorExtranjero.Checked = _operador.EsTransportistaExtranjero
        txtRfcOperador.Text = _operador.Rfc
        txtNumRegIdTribFiscOperador.Text = _operador.NumRegIdTrib
        txtNombreOperador.Text = _operador.Nombre
        txtApPaternoOperador.Text = _operador.ApPaterno
        txtApMaternoOperador.Text = _operador.ApMaterno
        cbTipoFiguraOperador.SelectedValue = _operador.TipoFigura
        txtNumLicenciaOperador.Text = _operador.NumLicencia
        cbPaisOperador.SelectedValue = _operador.Pais
        cbEstadoOperador.SelectedValue = _operador.Estado
        cbMunicipioOperador.SelectedValue = _operador.Municipio
        cbLocalidadOperador.SelectedValue = _operador.Localidad
        cbCP.SelectedValue = _operador.CodigoPostal
        cbColoniaOperador.SelectedValue = _operador.Colonia
        txtCalleOperador.Text = _operador.Calle
        ' Setting these check boxes raises SinNumero_CheckedChanged, which writes "SN" into the
        ' number box and disables it. The IIf below then keeps that text instead of the stored
        ' number.
        cbxNoExtSn.Checked = _operador.SinNumExt
        cbxNoIntSn.Checked = _operador.SinNumInt
        txtNoExtOperador.Text = IIf(_operador.SinNumExt, txtNoExtOperador.Text, _operador.NumExt)
        txtNoIntOperador.Text = IIf(_operador.SinNumInt, txtNoIntOperador.Text, _operador.NumInt)
    End Sub

    ''' <summary>
    ''' Builds the key/value set given to the validator, with keys from Identificadores.Operador.
    ''' Booleans are converted to the strings "True" or "False". Dictionary.Add throws if two
    ''' identifiers share a key.
    ''' </summary>
    Private Function ObtenDiccionario() As Dictionary(Of String, String)
        Dim d As Dictionary(Of String, String) = New Dictionary(Of String, String)()
        Dim id As New CreacionCartaPorte.Identificadores.Operador()

        d.Add(id.EsOperadorExtranjero, rbOperadorExtranjero.Checked)
        d.Add(id.EsOperadorNacional, rbOperadorMexicano.Checked)
        d.Add(id.Rfc, _utils.ObtenValorTextbox(txtRfcOperador))
        d.Add(id.NumRegIdTrib, _utils.ObtenValorTextbox(txtNumRegIdTribFiscOperador))
        d.Add(id.Nombre, _utils.ObtenValorTextbox(txtNombreOperador))
        d.Add(id.ApPaterno, _utils.ObtenValorTextbox(txtApPaternoOperador))
        d.Add(id.ApMaterno, _utils.ObtenValorTextbox(txtApMaternoOperador))
        ' Figure-type values may carry a suffix after ";" (see
        ' cbTipoFiguraOperador_SelectedValueChanged). Only the part before it is validated, so
        ' "02;1" becomes "02", while "-01" passes through unchanged.
        Dim tipoFigura As String = _utils.ObtenValorCombobox(cbTipoFiguraOperador)
        If tipoFigura.Contains(";") Then
            d.Add(id.TipoFigura, tipoFigura.Split(";"c)(0))
        Else
            d.Add(id.TipoFigura, _utils.ObtenValorCombobox(cbTipoFiguraOperador))
        End If
        d.Add(id.Licencia, _utils.ObtenValorTextbox(txtNumLicenciaOperador))
        d.Add(id.Pais, _utils.ObtenValorCombobox(cbPaisOperador))
        d.Add(id.Estado, _utils.ObtenValorCombobox(cbEstadoOperador))
        d.Add(id.Municipio, _utils.ObtenValorCombobox(cbMunicipioOperador))
        d.Add(id.Localidad, _utils.ObtenValorCombobox(cbLocalidadOperador))
        d.Add(id.CP, _utils.ObtenValorCombobox(cbCP))
        d.Add(id.Colonia, _utils.ObtenValorCombobox(cbColoniaOperador))
        d.Add(id.Calle, _utils.ObtenValorTextbox(txtCalleOperador))
        d.Add(id.Referencia, _utils.ObtenValorTextbox(txtReferenciaOperador))
        d.Add(id.NumeroExterior, _utils.ObtenValorTextbox(txtNoExtOperador))
        d.Add(id.SinNumeroExterior, cbxNoExtSn.Checked)
        d.Add(id.NumeroInterior, _utils.ObtenValorTextbox(txtNoIntOperador))
        d.Add(id.SinNumeroInterior, cbxNoIntSn.Checked)

        Return d
    End Function

    ''' <summary>
    ''' Starts from the controller's current operator, so any property not assigned here keeps that
    ''' value. TipoFigura is copied as the full combo value, including any ";" suffix.
    ''' </summary>
    Private Sub OperadorBindCampos()
        _operador = _controller.OperadorCarga()

        _operador.Rfc = _utils.ObtenValorTextbox(txtRfcOperador)
        _operador.NumRegIdTrib = _utils.ObtenValorTextbox(txtNumRegIdTribFiscOperador)
        _operador.Nombre = _utils.ObtenValorTextbox(txtNombreOperador)
        _operador.ApPaterno = _utils.ObtenValorTextbox(txtApPaternoOperador)
        _operador.ApMaterno = _utils.ObtenValorTextbox(txtApMaternoOperador)
        _operador.TipoFigura = _utils.ObtenValorCombobox(cbTipoFiguraOperador)
        _operador.NumLicencia = _utils.ObtenValorTextbox(txtNumLicenciaOperador)
        _operador.Pais = _utils.ObtenValorCombobox(cbPaisOperador)
        _operador.Estado = _utils.ObtenValorCombobox(cbEstadoOperador)
        _operador.Municipio = _utils.ObtenValorCombobox(cbMunicipioOperador)
        _operador.Localidad = _utils.ObtenValorCombobox(cbLocalidadOperador)
        _operador.CodigoPostal = _utils.ObtenValorCombobox(cbCP)
        _operador.Colonia = _utils.ObtenValorCombobox(cbColoniaOperador)
        _operador.Calle = _utils.ObtenValorTextbox(txtCalleOperador)
        _operador.SinNumExt = cbxNoExtSn.Checked
        _operador.SinNumInt = cbxNoIntSn.Checked
        _operador.NumExt = _utils.ObtenValorTextbox(txtNoExtOperador)
        _operador.NumInt = _utils.ObtenValorTextbox(txtNoIntOperador)
        _operador.EsTransportistaNacional = rbOperadorMexicano.Checked
        _operador.EsTransportistaExtranjero = rbOperadorExtranjero.Checked
    End Sub

    ''' <summary>
    ''' A country change reloads only the state list; the other levels stay "-01".
    ''' </summary>
    Private Sub cbPaisOperador_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbPaisOperador.SelectedValueChanged
        Dim idpais As String = _utils.ObtenValorCombobox(cbPaisOperador)
        _utils.BindCombobox(cbEstadoOperador, _catalogoController.ObtenUbicacion(idpais, "-01", "-01", "-01", "-01",
                                                                                    _catalogoController.OPCION_ESTADOS))
    End Sub

    ''' <summary>
    ''' Municipalities and localities are both loaded from country plus state, so the locality list
    ''' does not depend on the chosen municipality.
    ''' </summary>
    Private Sub cbEstadoOperador_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbEstadoOperador.SelectedValueChanged
        Dim idpais As String = _utils.ObtenValorCombobox(cbPaisOperador)
        Dim idestado As String = _utils.ObtenValorCombobox(cbEstadoOperador)

        _utils.BindCombobox(cbMunicipioOperador, _catalogoController.ObtenUbicacion(idpais, idestado, "-01", "-01", "-01",
                                                                                    _catalogoController.OPCION_MUNICIPIOS))
        _utils.BindCombobox(cbLocalidadOperador, _catalogoController.ObtenUbicacion(idpais, idestado, "-01", "-01", "-01",
                                                                                    _catalogoController.OPCION_LOCALIDADES))
    End Sub

    ''' <summary>
    ''' Postal codes are filtered by all four upper levels, so both the municipality and the
    ''' locality handlers rebuild this list.
    ''' </summary>
    Private Sub cbMunicipioOperador_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbMunicipioOperador.SelectedValueChanged
        Dim idpais As String = _utils.ObtenValorCombobox(cbPaisOperador)
        Dim idestado As String = _utils.ObtenValorCombobox(cbEstadoOperador)
        Dim idmunicipio As String = _utils.ObtenValorCombobox(cbMunicipioOperador)
        Dim idlocalidad As String = _utils.ObtenValorCombobox(cbLocalidadOperador)

        _utils.BindCombobox(cbCP, _catalogoController.ObtenUbicacion(idpais, idestado, idmunicipio, idlocalidad, "-01",
                                                                        _catalogoController.OPCION_CODIGO_POSTAL))
    End Sub

    ''' <summary>
    ''' Same reload as the municipality handler, so the postal code list follows whichever of the
    ''' two changed last.
    ''' </summary>
    Private Sub cbLocalidadOperador_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbLocalidadOperador.SelectedValueChanged
        Dim idpais As String = _utils.ObtenValorCombobox(cbPaisOperador)
        Dim idestado As String = _utils.ObtenValorCombobox(cbEstadoOperador)
        Dim idmunicipio As String = _utils.ObtenValorCombobox(cbMunicipioOperador)
        Dim idlocalidad As String = _utils.ObtenValorCombobox(cbLocalidadOperador)

        _utils.BindCombobox(cbCP, _catalogoController.ObtenUbicacion(idpais, idestado, idmunicipio, idlocalidad, "-01",
                                                                    _catalogoController.OPCION_CODIGO_POSTAL))
    End Sub

    ''' <summary>
    ''' Neighbourhoods need the full chain through postal code; this is the only query that passes a
    ''' real fifth argument.
    ''' </summary>
    Private Sub cbCP_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbCP.SelectedValueChanged
        Dim idpais As String = _utils.ObtenValorCombobox(cbPaisOperador)
        Dim idestado As String = _utils.ObtenValorCombobox(cbEstadoOperador)
        Dim idmunicipio As String = _utils.ObtenValorCombobox(cbMunicipioOperador)
        Dim idlocalidad As String = _utils.ObtenValorCombobox(cbLocalidadOperador)
        Dim idcodigopostal As String = _utils.ObtenValorCombobox(cbCP)

        _utils.BindCombobox(cbColoniaOperador, _catalogoController.ObtenUbicacion(idpais, idestado, idmunicipio, idlocalidad, idcodigopostal,
                                                                                    _catalogoController.OPCION_COLONIA))
    End Sub

    Private Sub cbColoniaOperador_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbColoniaOperador.SelectedValueChanged

    End Sub

    ''' <summary>
    ''' Serves both "no number" check boxes and uses sender to decide which text box to change.
    ''' Checking writes "SN" and locks the box, while unchecking empties and unlocks it, so any
    ''' number typed earlier is lost.
    ''' </summary>
    Private Sub SinNumero_CheckedChanged(sender As Object, e As EventArgs) Handles cbxNoExtSn.CheckedChanged,
                                                                                    cbxNoIntSn.CheckedChanged
        If sender Is cbxNoExtSn Then
            If cbxNoExtSn.Checked Then
                txtNoExtOperador.Text = "SN"
                txtNoExtOperador.Enabled = False
            Else
                txtNoExtOperador.Text = String.Empty
                txtNoExtOperador.Enabled = True
            End If
        End If

        If sender Is cbxNoIntSn Then
            If cbxNoIntSn.Checked Then
                txtNoIntOperador.Text = "SN"
                txtNoIntOperador.Enabled = False
            Else
                txtNoIntOperador.Text = String.Empty
                txtNoIntOperador.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Figure-type values may be "code;flag", where the flag says whether the transport-part combo
    ''' applies: "02;1" enables it and "01;0" disables it. Values without ";" leave it as it was.
    ''' Integer.Parse throws if the part after ";" is not numeric.
    ''' </summary>
    Private Sub cbTipoFiguraOperador_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbTipoFiguraOperador.SelectedValueChanged
        Dim seleccionado As String = _utils.ObtenValorCombobox(cbTipoFiguraOperador)

        If seleccionado.Contains(";") Then
            Dim esParteperador As Integer = Integer.Parse(seleccionado.Split(";"c)(1))
            If esParteperador = 1 Then
                cbParteTransporteOperador.Enabled = True
            Else
                cbParteTransporteOperador.Enabled = False
            End If
        End If
    End Sub

    Private Sub btnImportarOperador_Click(sender As Object, e As EventArgs) Handles btnImportarOperador.Click
        PrepararBusquedaOperador()
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the dialog closes, so Dispose runs only afterwards. The "OPERADOR"
    ''' key tells the dialog which search it hosts, and all of its behaviour comes from the handlers
    ''' attached here.
    ''' </summary>
    Private Sub PrepararBusquedaOperador()
        Dim modal As frmModalBusquedaCartaPorte = New frmModalBusquedaCartaPorte("OPERADOR")

        AddHandler modal.FormaCargada, AddressOf OperadorFormaCargada
        AddHandler modal.FiltroUnoCambio, AddressOf OperadorFiltroUnoCambio
        AddHandler modal.Seleccionado, AddressOf OperadorSeleccionado
        AddHandler modal.Seleccionar, AddressOf OperadorSeleccionar
        AddHandler modal.Cancelar, AddressOf OperadorCancelar
        AddHandler modal.Busqueda, AddressOf OperadorBusqueda
        AddHandler modal.Cerrar, AddressOf OperadorCerrar

        modal.ShowDialog()
        modal.Dispose()
    End Sub

    ''' <summary>
    ''' Called by the dialog once its form has loaded. Filter three is hidden, and filter one lists
    ''' the companies available to the global user. Filter two stays cleared and disabled until a
    ''' company is chosen.
    ''' </summary>
    Public Sub OperadorFormaCargada(ByRef grid As DataGridView, ByRef lblFiltro1 As Label, ByRef cbFiltro1 As ComboBox, ByRef lblFiltro2 As Label, ByRef cbFiltro2 As ComboBox, ByRef lblFiltro3 As Label, ByRef cbFiltro3 As ComboBox, ByRef lblSugerencia As Label, ByRef txtSugerencia As TextBox)

        lblFiltro3.Visible = False
        cbFiltro3.Visible = False

        lblFiltro1.Text = "Empresa"
        _utils.BindCombobox(cbFiltro1, _controller.FiltrosUsuario(NetVariables.Glb_Usuario, "-01", "-01", "-01", _controller.FILTRO_EMPRESA))

        _utils.LimpiaDesactivaCombobox(cbFiltro2)
        lblFiltro2.Text = "Sucursal"


        lblSugerencia.Text = "RFC/Nombre del operador"
        txtSugerencia.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Choosing "-01" clears and disables the branch filter; any other company reloads the branches
    ''' allowed to the user for that company.
    ''' </summary>
    Public Sub OperadorFiltroUnoCambio(ByRef lblFiltro1 As Label, ByRef cbFiltro1 As ComboBox, ByRef lblFiltro2 As Label, ByRef cbFiltro2 As ComboBox, ByRef lblFiltro3 As Label, ByRef cbFiltro3 As ComboBox)
        Dim empresa = _utils.ObtenValorCombobox(cbFiltro1)

        If empresa.Equals("-01") Then
            _utils.LimpiaDesactivaCombobox(cbFiltro2)
            Exit Sub
        End If

        _utils.BindCombobox(cbFiltro2, _controller.FiltrosUsuario(NetVariables.Glb_Usuario, "-01", empresa, "-01", _controller.FILTRO_SUCURSAL))
    End Sub

    ''' <summary>
    ''' A company is required, and the suggestion may be up to 100 characters (101 is rejected). The
    ''' returned table must contain the five columns made visible below, since every column is first
    ''' hidden and made read-only.
    ''' </summary>
    Public Sub OperadorBusqueda(ByRef grid As DataGridView, ByRef cbFiltro1 As ComboBox, ByRef cbFiltro2 As ComboBox, ByRef cbFiltro3 As ComboBox, ByRef txtSugerencia As TextBox)
        Dim empresa = _utils.ObtenValorCombobox(cbFiltro1)
        Dim sucursal = _utils.ObtenValorCombobox(cbFiltro2)
        Dim sug = _utils.ObtenValorTextbox(txtSugerencia)

        If empresa.Equals("-01") Then
            MsgBox("Es necesario que seleccione una empresa", MsgBoxStyle.Exclamation, "Error (Búsqueda operador)")
            Exit Sub
        End If

        If sug.Length > 100 Then
            MsgBox("El campo sugerencia no puede exceder de 100 caracteres", MsgBoxStyle.Exclamation, "Error (Búsqueda operador)")
            Exit Sub
        End If

        Dim dt = _controller.ObtenCatalogoOperador(NetVariables.Glb_Usuario, empresa, sucursal, sug)

        _utils.ConfiguraGrid(grid, True)
        grid.DataSource = dt

        For Each col As DataGridViewColumn In grid.Columns
            col.ReadOnly = True
            col.Visible = False
        Next

        grid.Columns("RFC").Visible = True
        grid.Columns("NombreCompleto").Visible = True
        grid.Columns("Calle").Visible = True
        grid.Columns("Empresa").Visible = True
        grid.Columns("Sucursal").Visible = True
    End Sub

    ''' <summary>
    ''' Shows the highlighted row in the dialog's text box as "name (rfc)". Nothing happens if no
    ''' row is selected.
    ''' </summary>
    Public Sub OperadorSeleccionado(ByRef grid As DataGridView, ByRef txtSeleccionado As TextBox)
        If grid.SelectedRows.Count = 0 Then
            Exit Sub
        End If

        Dim nombre As String = grid.SelectedRows(0).Cells("NombreCompleto").Value.ToString()
        Dim rfc As String = grid.SelectedRows(0).Cells("RFC").Value.ToString()

        txtSeleccionado.Text = String.Format("{0} ({1})", nombre, rfc)
    End Sub

    ''' <summary>
    ''' Copies the chosen row into this form and closes the dialog. As in OperadorCarga, the radio
    ''' buttons are set before the identifier boxes. Locality is assigned before municipality, so
    ''' the municipality handler rebuilds the postal code list just before cp is selected. Figure
    ''' type, neighbourhood and street numbers are not imported.
    ''' </summary>
    Public Sub OperadorSeleccionar(ByRef grid As DataGridView, ByRef sender As frmModalBusquedaCartaPorte)
        If grid.SelectedRows.Count = 0 Then
            MsgBox("No se ha seleccionado ningún operador", MsgBoxStyle.Exclamation, "Error (Importar operador)")
            Exit Sub
        End If

        Dim esOperadorMexicano As Boolean = CBool(grid.SelectedRows(0).Cells("OperadorMexicano").Value)
        Dim rfc As String = grid.SelectedRows(0).Cells("RFC").Value.ToString()
        Dim numRegIdTrib As String = grid.SelectedRows(0).Cells("NumRegIdTrib").Value.ToString()
        Dim nombre As String = grid.SelectedRows(0).Cells("Nombre").Value.ToString()
        Dim apPaterno As String = grid.SelectedRows(0).Cells("ApPaterno").Value.ToString()
        Dim apMaterno As String = grid.SelectedRows(0).Cells("ApMaterno").Value.ToString()
        Dim licencia As String = grid.SelectedRows(0).Cells("Licencia").Value.ToString()
        Dim pais As String = grid.SelectedRows(0).Cells("Pais").Value.ToString()
        Dim estado As String = grid.SelectedRows(0).Cells("Estado").Value.ToString()
        Dim localidad As String = grid.SelectedRows(0).Cells("Localidad").Value.ToString()
        Dim municipio As String = grid.SelectedRows(0).Cells("Municipio").Value.ToString()
        Dim cp As String = grid.SelectedRows(0).Cells("CodigoPostal").Value.ToString()
        Dim calle As String = grid.SelectedRows(0).Cells("Calle").Value.ToString()

        rbOperadorMexicano.Checked = esOperadorMexicano
        rbOperadorExtranjero.Checked = Not esOperadorMexicano
        txtRfcOperador.Text = rfc
        txtNumRegIdTribFiscOperador.Text = numRegIdTrib
        txtNombreOperador.Text = nombre
        txtApPaternoOperador.Text = apPaterno
        txtApMaternoOperador.Text = apMaterno
        txtNumLicenciaOperador.Text = licencia
        cbPaisOperador.SelectedValue = pais
        cbEstadoOperador.SelectedValue = estado
        cbLocalidadOperador.SelectedValue = localidad
        cbMunicipioOperador.SelectedValue = municipio
        cbCP.SelectedValue = cp
        txtCalleOperador.Text = calle

        sender.Close()
    End Sub

    ''' <summary>
    ''' Closing ends ShowDialog in PrepararBusquedaOperador, which then disposes the dialog.
    ''' </summary>
    Public Sub OperadorCancelar(ByRef sender As frmModalBusquedaCartaPorte)
        sender.Close()
    End Sub
    ''' <summary>
    ''' Detaches exactly the handlers that PrepararBusquedaOperador attached, so this form stops
    ''' responding to a dialog that has finished.
    ''' </summary>
    Public Sub OperadorCerrar(ByRef sender As frmModalBusquedaCartaPorte)
        RemoveHandler sender.FormaCargada, AddressOf OperadorFormaCargada
        RemoveHandler sender.FiltroUnoCambio, AddressOf OperadorFiltroUnoCambio
        RemoveHandler sender.Seleccionado, AddressOf OperadorSeleccionado
        RemoveHandler sender.Seleccionar, AddressOf OperadorSeleccionar
        RemoveHandler sender.Cancelar, AddressOf OperadorCancelar
        RemoveHandler sender.Busqueda, AddressOf OperadorBusqueda
        RemoveHandler sender.Cerrar, AddressOf OperadorCerrar
    End Sub
End Class
