' Shows the goods of the current document in a grid and lets the user view, create, save, delete
' and import them. Button handlers go through ToggleBotones, which sets the enabled buttons and
' then either clears and locks the inputs (Limpiar) or opens them for editing (PrepararInput).
' _mercancia holds the item being edited. The controller or the article search dialog fills it,
' and GuardarMercanciaBD copies the inputs back into it before passing it to the controller. Each
' SAT key box looks up its description on every text change, and pressing Enter in one opens a
' modal search whose events are wired here and unwired when it closes. Saving and deleting both
' require the document's puedeEditar flag to be "S", and saving must also pass the controller's
' "MERCANCIA" validator.
Imports System.Text

Public Class frmMercancia
    ''' <summary>
    ''' Helper used for every textbox read, clear and enable change, for label marking and for grid
    ''' and combobox setup.
    ''' </summary>
    Dim _utils As torreVio.CreacionCartaPorte.Utils
    ''' <summary>
    ''' Supplied by the caller. It provides the grid list, the item to edit, the editable flag, the
    ''' validator, and the save, delete and import operations.
    ''' </summary>
    Dim _controller As torreVio.CreacionCartaPorte.CartaPorteController
    ''' <summary>
    ''' True while a new item is open. Together with _consultandoMercancia it makes the Limpiar and
    ''' Nuevo buttons ask for confirmation before discarding edits. Limpiar resets both flags.
    ''' </summary>
    Dim _creandoMercancia As Boolean
    Dim _consultandoMercancia As Boolean
    ''' <summary>
    ''' Item bound to the inputs. MercanciaNueva or MercanciaDetalle sets it, the article search
    ''' writes into it, and GuardarMercanciaBD overwrites its fields from the inputs before sending
    ''' it.
    ''' </summary>
    Dim _mercancia As torreVio.CreacionCartaPorte.Mercancia
    ''' <summary>
    ''' SAT catalog that the open search dialog queries. AbreSiEsEnter sets it before the dialog
    ''' opens and CatalogoSATBusqueda reads it. It stays -1 until the first Enter.
    ''' </summary>
    Dim _catalogoUsado As Integer
    ''' <summary>
    ''' Key textbox that receives the value picked in the SAT search. It is set together with
    ''' _catalogoUsado.
    ''' </summary>
    Dim _textBoxDestinoInfo As TextBox
    Dim _catalogoController As torreVio.CreacionCartaPorte.CatalogosController
    ''' <summary>
    ''' Regex pattern removed from the description and unit on save. The first save fetches it from
    ''' the controller while it is blank, and it is reused after that.
    ''' </summary>
    Dim _caracteresNoValidosMercancia As String
    Public Sub New(ByRef controller As torreVio.CreacionCartaPorte.CartaPorteController)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        _controller = controller
        _creandoMercancia = False
        _consultandoMercancia = False

        _consultandoMercancia = False
        ' -1 marks that no SAT catalog has been chosen yet.
        _catalogoUsado = -1
        _caracteresNoValidosMercancia = String.Empty
        _utils = New torreVio.CreacionCartaPorte.Utils
        _catalogoController = New torreVio.CreacionCartaPorte.CatalogosController
    End Sub
    Protected Overrides Sub OnLoad(e As EventArgs)
        ' The base call raises Load first, so Load subscribers run before the grid is bound and
        ' the inputs are cleared.
        MyBase.OnLoad(e)
        ' The four description boxes are only filled by lookups, so they are locked once here.
        DesactivaInputSat()
        BindGrid()
        ' The LIMPIAR state runs Limpiar, so the form opens with every input empty and disabled.
        ToggleBotones("LIMPIAR")
    End Sub
    ''' <summary>
    ''' Turns off column auto-generation so only the designer columns show, then maps each one to a
    ''' property. Saving, deleting and importing call this to refresh the list.
    ''' </summary>
    Private Sub BindGrid()
        dgvMercanciasMovimiento.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        dgvMercanciasMovimiento.AllowUserToAddRows = False
        dgvMercanciasMovimiento.RowHeadersVisible = False
        dgvMercanciasMovimiento.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgvMercanciasMovimiento.MultiSelect = False

        dgvMercanciasMovimiento.AutoGenerateColumns = False

        ' Detaching first remaps the columns with no source bound. The final assignment then makes
        ' the grid reload from a fresh list returned by the controller.
        dgvMercanciasMovimiento.DataSource = Nothing

        dgvMercanciasMovimiento.Columns("ClmIdInterno").DataPropertyName = "IdInterno"
        ' The hidden column still carries the key that Eliminar and ConsultaDetalle read from the
        ' selected row.
        dgvMercanciasMovimiento.Columns("ClmIdInterno").Visible = False
        dgvMercanciasMovimiento.Columns("ClmEsArticuloInterno").DataPropertyName = "EsArticuloInterno"
        dgvMercanciasMovimiento.Columns("ClmArticulo").DataPropertyName = "Articulo"
        dgvMercanciasMovimiento.Columns("ClmDescripcionArticulo").DataPropertyName = "DescripcionInterna"
        dgvMercanciasMovimiento.Columns("ClmCadProdServ").DataPropertyName = "CadProdServ"
        dgvMercanciasMovimiento.Columns("ClmFamiliaSat").DataPropertyName = "DescripcionFamiliaSat"
        dgvMercanciasMovimiento.Columns("ClmCveUnidad").DataPropertyName = "ClaveUnidad"
        dgvMercanciasMovimiento.Columns("ClmUnidad").DataPropertyName = "Unidad"
        dgvMercanciasMovimiento.Columns("ClmCantidad").DataPropertyName = "Cantidad"
        dgvMercanciasMovimiento.Columns("ClmPeso").DataPropertyName = "Peso"

        dgvMercanciasMovimiento.DataSource = _controller.MercanciasMovimiento()
    End Sub
    ''' <summary>
    ''' op must match exactly, or nothing changes. LIMPIAR and GUARDAR produce the same idle state,
    ''' and DETALLE and NUEVO produce the same editing state. ELIMINAR is idle too but also leaves
    ''' Limpiar enabled.
    ''' </summary>
    Private Sub ToggleBotones(ByRef op As String)
        Select Case op
            Case "LIMPIAR"
                btnLimpiar.Enabled = False
                btnDetalle.Enabled = True
                btnNuevo.Enabled = True
                btnGuardar.Enabled = False
                btnEliminar.Enabled = True
                Limpiar()
            Case "DETALLE"
                btnLimpiar.Enabled = True
                btnDetalle.Enabled = False
                btnNuevo.Enabled = False
                btnGuardar.Enabled = True
                btnEliminar.Enabled = False
                ' PrepararInput checks "in catalog", and through its CheckedChanged handler that
                ' resets the article fields.
                PrepararInput()
            Case "NUEVO"
                btnLimpiar.Enabled = True
                btnDetalle.Enabled = False
                btnNuevo.Enabled = False
                btnGuardar.Enabled = True
                btnEliminar.Enabled = False
                PrepararInput()
            Case "GUARDAR"
                btnLimpiar.Enabled = False
                btnDetalle.Enabled = True
                btnNuevo.Enabled = True
                btnGuardar.Enabled = False
                btnEliminar.Enabled = True
                Limpiar()
            Case "ELIMINAR"
                btnLimpiar.Enabled = True
                btnDetalle.Enabled = True
                btnNuevo.Enabled = True
                btnGuardar.Enabled = False
                btnEliminar.Enabled = True
                Limpiar()
        End Select
    End Sub
    ''' <summary>
    ''' Checks that the document is editable, requires a selected row, asks for confirmation and
    ''' then deletes through the controller. The grid reloads only when the controller reports
    ''' success.
    ''' </summary>
    Private Sub Eliminar()
        ' Reads the puedeEditar column of the first row of the general data. Only the exact string
        ' "S" lets the method continue.
        If Not (_controller.ObtenDatosGenerales().Rows(0)("puedeEditar").ToString().Equals("S")) Then
            MsgBox("Ya no es posible editar este documento", MsgBoxStyle.Exclamation, "Error (Guardar)")
            Exit Sub
        End If

        If dgvMercanciasMovimiento.SelectedRows.Count = 0 Then
            MsgBox("No se ha seleccionado ningúna mercancía", MsgBoxStyle.Exclamation, "Error (Eliminar mercancía)")
            Exit Sub
        End If

        ' The id comes from the hidden cell of the single selected row. MultiSelect is off, so
        ' index 0 is the only selection.
        Dim idInterno As Long = Long.Parse(dgvMercanciasMovimiento.SelectedRows(0).Cells("ClmIdInterno").Value)
        Dim nombreMercancia As String = dgvMercanciasMovimiento.SelectedRows(0).Cells("ClmDescripcionArticulo").Value

        Dim res = MsgBox($"¿Está seguro de que desea eliminar el artículo {nombreMercancia} del documento actual? Esta acción no se podrá deshacer", MsgBoxStyle.YesNo, "Eliminar mercancía")

        If res = MsgBoxResult.No Then Exit Sub

        Dim msgResponse As String = String.Empty
        Dim titulo As String = String.Empty
        Dim msgBtns As MsgBoxStyle = MsgBoxStyle.OkOnly

        Try
            ' The controller returns success and fills msgResponse by reference. The message is
            ' shown in both outcomes, and only the icon and title depend on the result.
            Dim resp As Boolean = _controller.MercanciaElimina(idInterno, msgResponse)

            msgBtns = IIf(resp, MsgBoxStyle.Information, MsgBoxStyle.Exclamation)
            titulo = IIf(resp, "Éxito (Elimina mercancía)", "Error (Elimina mercancía)")
            MsgBox(msgResponse, msgBtns, titulo)

            If resp Then
                BindGrid()
                ToggleBotones("ELIMINAR")
            End If

        Catch ex As Exception
            ' Any exception from the controller is shown and the grid and buttons stay as they
            ' were.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Elimina mercancía)")
        End Try
    End Sub
    ''' <summary>
    ''' Loads the full item for the selected row into _mercancia and the inputs. ToggleBotones runs
    ''' before BindMercancia because PrepararInput clears and resets fields; binding afterwards
    ''' writes the loaded values over those defaults.
    ''' </summary>
    Private Sub ConsultaDetalle()
        If dgvMercanciasMovimiento.SelectedRows.Count = 0 Then
            MsgBox("No se ha seleccionado ningúna mercancía", MsgBoxStyle.Exclamation, "Error (Consultar mercancía)")
            Exit Sub
        End If

        Dim idInterno As Long = Long.Parse(dgvMercanciasMovimiento.SelectedRows(0).Cells("ClmIdInterno").Value)
        ' Cleared first so a failed lookup leaves no earlier item behind. The catch then returns
        ' the form to the idle state.
        _mercancia = Nothing

        Try

            _mercancia = _controller.MercanciaDetalle(idInterno)
            ' Set after the lookup succeeds, and kept because the DETALLE state does not call
            ' Limpiar.
            _consultandoMercancia = True

            ToggleBotones("DETALLE")
            BindMercancia()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Consultar mercancía)")
            ToggleBotones("LIMPIAR")
        End Try
    End Sub
    ''' <summary>
    ''' Does nothing when no item is loaded. The article radio is set first because its
    ''' CheckedChanged handler clears the article boxes; the text assignments after it must come
    ''' later to survive.
    ''' </summary>
    Private Sub BindMercancia()
        If _mercancia Is Nothing Then Exit Sub

        If _mercancia.EsArticuloEmpresa Then rbArticuloCatalogo.Checked = True Else rbArticuloNoEnCatalogo.Checked = True
        ' Filling the key boxes below also fires their TextChanged lookups, which fill the family
        ' and unit descriptions.
        txtEmpresa.Text = _mercancia.IdEmpresa
        txtIdArticulo.Text = _mercancia.Articulo
        txtArticulo.Text = _mercancia.DescripcionArticulo
        txtClaveProdServ.Text = _mercancia.ClaveProdServ
        txtCantidad.Text = _mercancia.Cantidad
        txtClaveUnidad.Text = _mercancia.ClaveUnidad
        txtPeso.Text = _mercancia.Peso
        txtValor.Text = _mercancia.Valor

        If _mercancia.EsPulgadas Then rbDimensionesPulgadas.Checked = True Else rbDimensionesCentimetros.Checked = True

        ' Stored as "width/height/length", the same order GuardarMercanciaBD writes. For example,
        ' "30/20/10" sets the spinners to 30, 20 and 10. Without a "/" the spinners keep their
        ' current values, and each part must parse as an Integer.
        Dim dimensiones As String = _mercancia.Dimensiones

        If dimensiones.Contains("/") Then
            Dim dimArr() As String = dimensiones.Split("/")
            numAnchura.Value = Integer.Parse(dimArr(0))
            numAltura.Value = Integer.Parse(dimArr(1))
            numLongitud.Value = Integer.Parse(dimArr(2))
        End If

        ' Checking Si fires ToggleMaterialPeligroso, which clears and enables the code boxes. The
        ' codes are therefore written after this line. When the flag is False, No stays checked
        ' from PrepararInput.
        rbPeligrosoSi.Checked = _mercancia.MaterialPeligroso

        If _mercancia.MaterialPeligroso Then
            txtCveMaterial.Text = _mercancia.CveMaterialPeligroso
            txtCveEmbalaje.Text = _mercancia.CveEmbalaje
        End If

        ' Works the same way as the hazard pair. The import toggle clears the pedimento and tariff
        ' boxes, so they are filled afterwards.
        rbImportadoSi.Checked = _mercancia.Importada

        If _mercancia.Importada Then
            txtPedimento.Text = _mercancia.Pedimento
            txtFraccionArancelaria.Text = _mercancia.FraccionArancelaria
        End If

    End Sub
    ''' <summary>
    ''' Builds a string snapshot of the inputs and lets the controller's "MERCANCIA" validator check
    ''' it. Only a passing snapshot reaches GuardarMercanciaBD. Otherwise the messages gathered in
    ''' msgList are shown after "Errores al validar: ".
    ''' </summary>
    Private Sub GuardarMercancia()
        If Not (_controller.ObtenDatosGenerales().Rows(0)("puedeEditar").ToString().Equals("S")) Then
            MsgBox("Ya no es posible editar este documento", MsgBoxStyle.Exclamation, "Error (Guardar)")
            Exit Sub
        End If

        Dim validador As torreVio.CreacionCartaPorte.Validacion.IValidador = _
             _controller.ObtenValidador("MERCANCIA")

        Dim msgList As New StringBuilder
        Dim dict As Dictionary(Of String, String) = ObtenDiccionarioDatos()

        If validador.Validar(dict, msgList) Then
            GuardarMercanciaBD()
        Else
            MsgBox("Errores al validar: " & msgList.ToString(), MsgBoxStyle.Exclamation, "Error (Validar mercancía)")
        End If
    End Sub
    ''' <summary>
    ''' Every value is a string keyed by a name from Identificadores.Mercancia. Radio states become
    ''' Boolean.TrueString or FalseString, and the spinners go through CStr. Dictionary.Add throws
    ''' on a repeated key, so each key property must be distinct.
    ''' </summary>
    Private Function ObtenDiccionarioDatos() As Dictionary(Of String, String)
        Dim dict As New Dictionary(Of String, String)
        Dim k As New torreVio.CreacionCartaPorte.Identificadores.Mercancia

        dict.Add(k.ArticuloEnCatalogo, IIf(rbArticuloCatalogo.Checked, Boolean.TrueString, Boolean.FalseString))

        dict.Add(k.IdEmpresa, _utils.ObtenValorTextbox(txtEmpresa))
        dict.Add(k.IdArticulo, _utils.ObtenValorTextbox(txtIdArticulo))
        dict.Add(k.DescripcionArticulo, _utils.ObtenValorTextbox(txtArticulo))
        dict.Add(k.ClaveProdServ, _utils.ObtenValorTextbox(txtClaveProdServ))
        ' The lookup-filled description boxes are sent too, so the validator can see whether a key
        ' resolved to a description.
        dict.Add(k.FamiliaSat, _utils.ObtenValorTextbox(txtFamiliaSat))

        dict.Add(k.Cantidad, _utils.ObtenValorTextbox(txtCantidad))

        dict.Add(k.ClaveUnidad, _utils.ObtenValorTextbox(txtClaveUnidad))
        dict.Add(k.Unidad, _utils.ObtenValorTextbox(txtUnidad))

        dict.Add(k.Peso, _utils.ObtenValorTextbox(txtPeso))
        dict.Add(k.Valor, _utils.ObtenValorTextbox(txtValor))

        ' Both unit flags are sent. Only one radio of the pair can be checked, so exactly one of
        ' them is "True".
        dict.Add(k.DimensionesCentimetros, IIf(rbDimensionesCentimetros.Checked, Boolean.TrueString, Boolean.FalseString))
        dict.Add(k.DimensionesPulgadas, IIf(rbDimensionesPulgadas.Checked, Boolean.TrueString, Boolean.FalseString))

        dict.Add(k.Anchura, CStr(numAnchura.Value))
        dict.Add(k.Altura, CStr(numAltura.Value))
        dict.Add(k.Longitud, CStr(numLongitud.Value))

        dict.Add(k.MaterialPeligroso, IIf(rbPeligrosoSi.Checked, Boolean.TrueString, Boolean.FalseString))
        dict.Add(k.CveMaterialPeligroso, _utils.ObtenValorTextbox(txtCveMaterial))
        dict.Add(k.DescripcionMaterialPeligroso, _utils.ObtenValorTextbox(txtMaterial))
        dict.Add(k.CveEmbalaje, _utils.ObtenValorTextbox(txtCveEmbalaje))
        dict.Add(k.DescripcionEmbalaje, _utils.ObtenValorTextbox(txtEmbalaje))

        dict.Add(k.Importado, IIf(rbImportadoSi.Checked, Boolean.TrueString, Boolean.FalseString))
        dict.Add(k.FraccionArancelaria, _utils.ObtenValorTextbox(txtFraccionArancelaria))
        dict.Add(k.Pedimento, _utils.ObtenValorTextbox(txtPedimento))

        Return dict
    End Function
    ''' <summary>
    ''' Copies the inputs into _mercancia and saves it. The Decimal.Parse calls assume the validator
    ''' already accepted Cantidad, Peso and Valor as numbers.
    ''' </summary>
    Private Sub GuardarMercanciaBD()
        ' Loaded on the first save while blank, then reused for the life of the form.
        If String.IsNullOrWhiteSpace(_caracteresNoValidosMercancia) Then _
            _caracteresNoValidosMercancia = _controller.ObtenCaracteresInvalidosMercancia()

        _mercancia.EsArticuloEmpresa = rbArticuloCatalogo.Checked
        _mercancia.IdEmpresa = _utils.ObtenValorTextbox(txtEmpresa)
        _mercancia.Articulo = _utils.ObtenValorTextbox(txtIdArticulo)
        ' Every match of the controller's pattern is removed from the description before saving.
        ' The unit text below is treated the same way.
        _mercancia.DescripcionArticulo = _
            System.Text.RegularExpressions.Regex.Replace(_utils.ObtenValorTextbox(txtArticulo), _caracteresNoValidosMercancia, "")
        _mercancia.ClaveProdServ = _utils.ObtenValorTextbox(txtClaveProdServ)
        _mercancia.DescripcionFamiliaSat = _utils.ObtenValorTextbox(txtFamiliaSat)
        _mercancia.Cantidad = Decimal.Parse(_utils.ObtenValorTextbox(txtCantidad))
        _mercancia.ClaveUnidad = _utils.ObtenValorTextbox(txtClaveUnidad)
        _mercancia.Unidad = _
            System.Text.RegularExpressions.Regex.Replace(_utils.ObtenValorTextbox(txtUnidad), _caracteresNoValidosMercancia, "")

        _mercancia.Peso = Decimal.Parse(_utils.ObtenValorTextbox(txtPeso))
        _mercancia.Valor = Decimal.Parse(_utils.ObtenValorTextbox(txtValor))

        _mercancia.EsCentimetros = rbDimensionesCentimetros.Checked
        _mercancia.EsPulgadas = rbDimensionesPulgadas.Checked

        ' For example, spinners at 30, 20 and 10 give "30/20/10", which BindMercancia splits back
        ' on "/".
        Dim dimensiones As String = "{0}/{1}/{2}"

        _mercancia.Dimensiones = String.Format(dimensiones, numAnchura.Value, numAltura.Value, numLongitud.Value)

        _mercancia.MaterialPeligroso = rbPeligrosoSi.Checked
        _mercancia.CveMaterialPeligroso = _utils.ObtenValorTextbox(txtCveMaterial)
        _mercancia.CveEmbalaje = _utils.ObtenValorTextbox(txtCveEmbalaje)
        _mercancia.DescEmbalaje = _utils.ObtenValorTextbox(txtEmbalaje)

        _mercancia.Importada = rbImportadoSi.Checked
        _mercancia.FraccionArancelaria = _utils.ObtenValorTextbox(txtFraccionArancelaria)
        _mercancia.Pedimento = _utils.ObtenValorTextbox(txtPedimento)

        Dim msgResponse As String = String.Empty
        Dim titulo As String = String.Empty
        Dim success As Boolean = False
        Dim msgBtns As MsgBoxStyle = MsgBoxStyle.OkOnly

        Try
            ' The controller reports success and fills msgResponse by reference.
            success = _controller.MercanciaGuarda(_mercancia, msgResponse)

            msgBtns = IIf(success, MsgBoxStyle.Information, MsgBoxStyle.Exclamation)
            titulo = IIf(success, "Éxito (Guarda mercancía)", "Error (Guarda mercancía)")
            MsgBox(msgResponse, msgBtns, titulo)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Guarda mercancía)")
            ' On an exception the inputs stay filled and the buttons stay in editing mode, so the
            ' user can retry.
            Exit Sub
        End Try

        If success Then
            BindGrid()
            ' The GUARDAR state runs Limpiar, which empties the inputs and resets both flags.
            ToggleBotones("GUARDAR")
        End If
    End Sub
    ''' <summary>
    ''' A single switch can raise this for both radios of the pair. The toggle reads only the
    ''' radios' current state.
    ''' </summary>
    Private Sub ArticulosEnCatalogoCheckedChanged(sender As Object, e As EventArgs) Handles rbArticuloNoEnCatalogo.CheckedChanged, rbArticuloCatalogo.CheckedChanged
        ToggleArticuloEnCatalogo()
    End Sub
    Private Sub MaterialesPeligrososCheckedChanged(sender As Object, e As EventArgs) Handles rbPeligrosoNo.CheckedChanged, rbPeligrosoSi.CheckedChanged
        ToggleMaterialPeligroso()
    End Sub
    Private Sub ImportadosCheckedChanged(sender As Object, e As EventArgs) Handles rbImportadoNo.CheckedChanged, rbImportadoSi.CheckedChanged
        ToggleImportado()
    End Sub
    ''' <summary>
    ''' Enables the radio pairs and spinners, clears and opens quantity, weight, value and company,
    ''' and resets the choices to catalog article, centimeters, not hazardous and not imported. Each
    ''' Checked change fires its toggle, which sets the dependent code boxes.
    ''' </summary>
    Private Sub PrepararInput()
        rbArticuloNoEnCatalogo.Enabled = True
        rbArticuloCatalogo.Enabled = True
        rbArticuloCatalogo.Checked = True

        _utils.LimpiaActivaTextbox(txtCantidad)
        _utils.LimpiaActivaTextbox(txtPeso)
        _utils.LimpiaActivaTextbox(txtValor)
        ' This runs after the catalog toggle above has disabled txtEmpresa, so the box ends up
        ' empty and enabled here.
        _utils.LimpiaActivaTextbox(txtEmpresa)

        rbDimensionesCentimetros.Checked = True
        rbDimensionesCentimetros.Enabled = True
        rbDimensionesPulgadas.Enabled = True
        numAnchura.Enabled = True
        numAltura.Enabled = True
        numLongitud.Enabled = True

        rbPeligrosoNo.Enabled = True
        rbPeligrosoSi.Enabled = True
        rbPeligrosoNo.Checked = True

        rbImportadoNo.Enabled = True
        rbImportadoSi.Enabled = True
        rbImportadoNo.Checked = True
    End Sub
    ''' <summary>
    ''' Returns to the idle state. Checking "not in catalog" first fires ToggleArticuloEnCatalogo,
    ''' which writes "N/A" into txtEmpresa; the next clear then removes it again.
    ''' </summary>
    Private Sub Limpiar()
        _creandoMercancia = False
        _consultandoMercancia = False

        rbArticuloNoEnCatalogo.Checked = True
        rbArticuloCatalogo.Enabled = False
        rbArticuloNoEnCatalogo.Enabled = False

        _utils.LimpiaDesactivaTextbox(txtEmpresa)

        _utils.LimpiaDesactivaTextbox(txtIdArticulo)
        _utils.LimpiaDesactivaTextbox(txtArticulo)
        _utils.LimpiaDesactivaTextbox(txtClaveProdServ)
        _utils.LimpiaDesactivaTextbox(txtFamiliaSat)

        _utils.LimpiaDesactivaTextbox(txtCantidad)
        _utils.LimpiaDesactivaTextbox(txtClaveUnidad)
        _utils.LimpiaDesactivaTextbox(txtUnidad)

        _utils.LimpiaDesactivaTextbox(txtPeso)
        _utils.LimpiaDesactivaTextbox(txtValor)

        rbDimensionesCentimetros.Checked = True
        rbDimensionesCentimetros.Enabled = False
        rbDimensionesPulgadas.Enabled = False
        numAnchura.Enabled = False
        numAltura.Enabled = False
        numLongitud.Enabled = False

        ' Checking No fires ToggleMaterialPeligroso, which clears and disables the hazard code
        ' boxes, so they are not listed here. The import pair below works the same way.
        rbPeligrosoNo.Checked = True
        rbPeligrosoNo.Enabled = False
        rbPeligrosoSi.Enabled = False

        rbImportadoNo.Checked = True
        rbImportadoNo.Enabled = False
        rbImportadoSi.Enabled = False
    End Sub
    ''' <summary>
    ''' These boxes only show descriptions filled by lookups. No method in this form enables them
    ''' again.
    ''' </summary>
    Private Sub DesactivaInputSat()
        txtFamiliaSat.Enabled = False
        txtUnidad.Enabled = False
        txtMaterial.Enabled = False
        txtEmbalaje.Enabled = False
    End Sub
    ''' <summary>
    ''' In catalog mode the description and keys come from the article search, so only the ID box
    ''' stays open. In the other mode the user types the description and keys, and the company is
    ''' fixed to "N/A". Clearing a key box also fires its description lookup.
    ''' </summary>
    Private Sub ToggleArticuloEnCatalogo()
        If rbArticuloCatalogo.Checked Then
            _utils.LimpiaDesactivaTextbox(txtArticulo)
            _utils.LimpiaActivaTextbox(txtIdArticulo)
            _utils.LimpiaDesactivaTextbox(txtClaveProdServ)
            _utils.LimpiaDesactivaTextbox(txtClaveUnidad)

            _utils.LimpiaDesactivaTextbox(txtEmpresa)
            'La empresa no puede variar según el artículo seleccionado, 
            'Puesto que la mercancía se debe planear al ColCP y debe estar relacionada
            'A alguna unidad/tarifa/ruta

        ElseIf rbArticuloNoEnCatalogo.Checked Then
            _utils.LimpiaActivaTextbox(txtArticulo)
            _utils.LimpiaDesactivaTextbox(txtIdArticulo)
            _utils.LimpiaActivaTextbox(txtClaveProdServ)
            _utils.LimpiaActivaTextbox(txtClaveUnidad)
            _utils.LimpiaDesactivaTextbox(txtEmpresa)
            ' Written after the clear, so the disabled box still shows "N/A". This is the company
            ' value that later gets validated and saved.
            txtEmpresa.Text = "N/A"
        End If
    End Sub
    ''' <summary>
    ''' Si marks the four labels as mandatory and opens the two code boxes. Otherwise the labels
    ''' become optional and the codes are cleared and locked. The description boxes stay locked in
    ''' both cases and are filled by the codes' TextChanged lookups.
    ''' </summary>
    Private Sub ToggleMaterialPeligroso()
        If rbPeligrosoSi.Checked Then
            _utils.MarcaObligatorio(lblCveMatPel)
            _utils.MarcaObligatorio(lblMatPel)

            _utils.MarcaObligatorio(lblCveEmbalaje)
            _utils.MarcaObligatorio(lblEmbalaje)

            _utils.LimpiaActivaTextbox(txtCveMaterial)
            _utils.LimpiaActivaTextbox(txtCveEmbalaje)
        Else
            _utils.MarcaOpcional(lblCveMatPel)
            _utils.MarcaOpcional(lblMatPel)

            _utils.MarcaOpcional(lblCveEmbalaje)
            _utils.MarcaOpcional(lblEmbalaje)

            _utils.LimpiaDesactivaTextbox(txtCveMaterial)
            _utils.LimpiaDesactivaTextbox(txtCveEmbalaje)
        End If
    End Sub
    ''' <summary>
    ''' Works like the hazard toggle, for the pedimento and tariff fraction inputs.
    ''' </summary>
    Private Sub ToggleImportado()
        If rbImportadoSi.Checked Then
            _utils.MarcaObligatorio(lblFraccionArancelaria)
            _utils.MarcaObligatorio(lblPedimento)

            _utils.LimpiaActivaTextbox(txtPedimento)
            _utils.LimpiaActivaTextbox(txtFraccionArancelaria)
        Else
            _utils.MarcaOpcional(lblFraccionArancelaria)
            _utils.MarcaOpcional(lblPedimento)

            _utils.LimpiaDesactivaTextbox(txtPedimento)
            _utils.LimpiaDesactivaTextbox(txtFraccionArancelaria)
        End If
    End Sub

    Private Sub btnLimpiar_Click(sender As Object, e As EventArgs) Handles btnLimpiar.Click
        ' Confirmation is only asked while an item is being created or consulted. Declining keeps
        ' the current edits.
        If _creandoMercancia OrElse _consultandoMercancia Then
            Dim res = MsgBox("Actualmente se está editando o creando una mercancía. Si limpia el panel, se perderán sus cambios. ¿Desea continuar?", MsgBoxStyle.YesNo, "Nueva mercancía")
            If res = MsgBoxResult.No Then Exit Sub
        End If

        ToggleBotones("LIMPIAR")
    End Sub
    ''' <summary>
    ''' Gets a blank item from the controller and opens the editor. The explicit
    ''' ToggleArticuloEnCatalogo after ToggleBotones disables txtEmpresa again after PrepararInput
    ''' re-enabled it. BindMercancia then applies the new item's values.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        If _creandoMercancia OrElse _consultandoMercancia Then
            Dim res = MsgBox("Actualmente se está editando o creando una mercancía. Si crea una nueva, se perderán sus cambios. ¿Desea continuar?", MsgBoxStyle.YesNo, "Nueva mercancía")
            If res = MsgBoxResult.No Then Exit Sub
        End If

        ' These flags are set before ToggleBotones and survive it, because the NUEVO state does
        ' not call Limpiar.
        _creandoMercancia = True
        _consultandoMercancia = False
        _mercancia = _controller.MercanciaNueva()

        ToggleBotones("NUEVO")
        ToggleArticuloEnCatalogo()
        BindMercancia()
    End Sub
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        Eliminar()
    End Sub
    Private Sub btnDetalle_Click(sender As Object, e As EventArgs) Handles btnDetalle.Click
        ConsultaDetalle()
    End Sub
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        GuardarMercancia()
    End Sub
    ''' <summary>
    ''' Opens the article search as a modal dialog. The dialog raises events that the
    ''' CatalogoArticulos methods answer. ShowDialog blocks until it closes, and then it is
    ''' disposed. The handlers are removed in CatalogoArticulosCerrar.
    ''' </summary>
    Private Sub btnBuscarCatalogo_Click(sender As Object, e As EventArgs) Handles btnBuscarCatalogo.Click

        Dim catalogo As New frmModalBusquedaCartaPorte("ARTÍCULOS")

        AddHandler catalogo.FormaCargada, AddressOf CatalogoArticulosFormaCargada
        AddHandler catalogo.Busqueda, AddressOf CatalogoArticulosBusqueda
        AddHandler catalogo.Seleccionado, AddressOf CatalogoArticulosSeleccionado
        AddHandler catalogo.Seleccionar, AddressOf CatalogoArticulosSeleccionar
        AddHandler catalogo.Cancelar, AddressOf CatalogoArticulosCancelar
        AddHandler catalogo.Cerrar, AddressOf CatalogoArticulosCerrar

        catalogo.ShowDialog()
        catalogo.Dispose()
    End Sub
    ''' <summary>
    ''' Enter in a key box opens the SAT search for that box's catalog. The last argument becomes
    ''' the dialog's header.
    ''' </summary>
    Private Sub txtClaveProdServ_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtClaveProdServ.KeyPress
        AbreSiEsEnter(txtClaveProdServ, _catalogoController.CATALOGO_SAT_DESCRIPCION_FAMILIA, e, "Claves de producto servicio")
    End Sub
    Private Sub txtClaveUnidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtClaveUnidad.KeyPress
        AbreSiEsEnter(txtClaveUnidad, _catalogoController.CATALOGO_SAT_DESCRIPCION_CLAVE_UNIDAD, e, "Claves de unidad")
    End Sub
    Private Sub txtCveMaterial_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCveMaterial.KeyPress
        AbreSiEsEnter(txtCveMaterial, _catalogoController.CATALOGO_SAT_DESCRIPCION_MATERIAL_PELIGROSO, e, "Materiales peligrosos")
    End Sub
    Private Sub txtCveEmbalaje_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCveEmbalaje.KeyPress
        AbreSiEsEnter(txtCveEmbalaje, _catalogoController.CATALOGO_SAT_DESCRIPCION_EMBALAJE, e, "Claves de embalaje")
    End Sub
    ''' <summary>
    ''' Character 13 is the carriage return produced by Enter. The target box and catalog go into
    ''' fields before the dialog opens, because the dialog's handlers read those fields.
    ''' </summary>
    Private Sub AbreSiEsEnter(ByRef txt As TextBox, ByRef catalogo As Integer, ByRef e As KeyPressEventArgs, ByRef header As String)
        If e.KeyChar.Equals(Convert.ToChar(13)) Then
            _textBoxDestinoInfo = txt
            _catalogoUsado = catalogo
            CatalogoSATAbreForma(header)
        End If
    End Sub
    ''' <summary>
    ''' A lookup result may arrive as "description;generic;hazardous" with flags of "1", and this
    ''' needs at least three parts. For example, "A;0;1" leaves "A", checks Si and locks the pair;
    ''' "A;1;0" unlocks it; "A;0;0" forces No and locks it.
    ''' </summary>
    Private Sub txtFamiliaSat_TextChanged(sender As Object, e As EventArgs) Handles txtFamiliaSat.TextChanged
        Dim familiaSatInfo As String = _utils.ObtenValorTextbox(txtFamiliaSat)

        If familiaSatInfo.Contains(";") Then
            Dim infoSepArr() As String = familiaSatInfo.Split(";")
            Dim generico As Boolean = infoSepArr(1).Equals("1")
            Dim matPel As Boolean = infoSepArr(2).Equals("1")

            ' The hazardous flag wins over the generic one, so "A;1;1" still forces Si.
            If matPel Then
                rbPeligrosoSi.Checked = True
                rbPeligrosoNo.Enabled = False
                rbPeligrosoSi.Enabled = False
            ElseIf generico Then
                rbPeligrosoSi.Enabled = True
                rbPeligrosoNo.Enabled = True
            Else
                rbPeligrosoNo.Checked = True
                rbPeligrosoNo.Enabled = False
                rbPeligrosoSi.Enabled = False
            End If

            ' Writing the bare description raises TextChanged again. On that second pass there is
            ' no ";" to split, unless the description itself contains one.
            txtFamiliaSat.Text = infoSepArr(0)
        End If
    End Sub
    ''' <summary>
    ''' This runs on every keystroke and every programmatic change to the key. The paired
    ''' description box is refilled each time.
    ''' </summary>
    Private Sub txtClaveProdServ_TextChanged(sender As Object, e As EventArgs) Handles txtClaveProdServ.TextChanged
        ConsultaCatalogo(txtFamiliaSat, _utils.ObtenValorTextbox(txtClaveProdServ), _catalogoController.CATALOGO_SAT_DESCRIPCION_FAMILIA)
    End Sub
    Private Sub txtClaveUnidad_TextChanged(sender As Object, e As EventArgs) Handles txtClaveUnidad.TextChanged
        ConsultaCatalogo(txtUnidad, _utils.ObtenValorTextbox(txtClaveUnidad), _catalogoController.CATALOGO_SAT_DESCRIPCION_CLAVE_UNIDAD)
    End Sub
    Private Sub txtCveMaterial_TextChanged(sender As Object, e As EventArgs) Handles txtCveMaterial.TextChanged
        ConsultaCatalogo(txtMaterial, _utils.ObtenValorTextbox(txtCveMaterial), _catalogoController.CATALOGO_SAT_DESCRIPCION_MATERIAL_PELIGROSO)
    End Sub
    Private Sub txtCveEmbalaje_TextChanged(sender As Object, e As EventArgs) Handles txtCveEmbalaje.TextChanged
        ConsultaCatalogo(txtEmbalaje, _utils.ObtenValorTextbox(txtCveEmbalaje), _catalogoController.CATALOGO_SAT_DESCRIPCION_EMBALAJE)
    End Sub
    ''' <summary>
    ''' The looked-up description replaces the target text whatever it is. clave is only read.
    ''' </summary>
    Private Sub ConsultaCatalogo(ByRef txt As TextBox, ByRef clave As String, ByRef catalogo As Integer)
        txt.Text = _catalogoController.ObtenDescripcionCatalogo(clave, catalogo)
    End Sub

    ''' <summary>
    ''' The import form reports the chosen movement ids through FinalizarSeleccion. Its FormClosing
    ''' handler unhooks both handlers.
    ''' </summary>
    Private Sub btnImportar_Click(sender As Object, e As EventArgs) Handles btnImportar.Click
        Dim frm As frmIncorporarMercanciasMovimientos = New frmIncorporarMercanciasMovimientos(_controller)
        AddHandler frm.FinalizarSeleccion, AddressOf FinalizoImportacion
        AddHandler frm.FormClosing, AddressOf ImportacionCerrando
        frm.ShowDialog()

    End Sub
    Private Sub ImportacionCerrando(sender As Object, e As FormClosingEventArgs)
        ' The sender must be the import form, which is the only form these handlers are attached
        ' to.
        RemoveHandler DirectCast(sender, frmIncorporarMercanciasMovimientos).FinalizarSeleccion, AddressOf FinalizoImportacion
        RemoveHandler DirectCast(sender, frmIncorporarMercanciasMovimientos).FormClosing, AddressOf ImportacionCerrando
    End Sub
    ''' <summary>
    ''' Passes the chosen movements to the controller, shows its message and reloads the grid only
    ''' on success. The button state and inputs are left alone.
    ''' </summary>
    Private Sub FinalizoImportacion(ByRef movtos As List(Of String))
        Dim msgResponse As String = String.Empty
        Dim titulo As String = String.Empty
        Dim msgBtns As MsgBoxStyle = MsgBoxStyle.OkOnly

        Try
            Dim resp As Boolean = _controller.MovimientosRealizarImportacion(movtos, msgResponse)

            msgBtns = IIf(resp, MsgBoxStyle.Information, MsgBoxStyle.Exclamation)
            titulo = IIf(resp, "Éxito (Importar movimientos)", "Error (Importar movimientos)")
            MsgBox(msgResponse, msgBtns, titulo)

            If resp Then
                BindGrid()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Importar movimientos)")
        End Try

    End Sub

    'Articulos

    Public Sub CatalogoArticulosFormaCargada(ByRef grid As DataGridView, ByRef lblFiltro1 As Label, ByRef cbFiltro1 As ComboBox, ByRef lblFiltro2 As Label, ByRef cbFiltro2 As ComboBox, ByRef lblFiltro3 As Label, ByRef cbFiltro3 As ComboBox, ByRef lblSugerencia As Label, ByRef txtSugerencia As TextBox)
        ' Only the first filter is used, as a company list from the current user's filters. The
        ' other two filters are hidden.
        lblFiltro2.Visible = False
        lblFiltro3.Visible = False
        cbFiltro2.Visible = False
        cbFiltro3.Visible = False

        lblFiltro1.Text = "Empresa"
        _utils.BindCombobox(cbFiltro1, _controller.FiltrosUsuario(Glb_Usuario, "-01", "-01", "-01", _controller.FILTRO_EMPRESA))

        lblSugerencia.Text = "ID o Nombre del artículo"
        txtSugerencia.Text = String.Empty

        _utils.ConfiguraGrid(grid, True)
    End Sub
    ''' <summary>
    ''' Searches articles by company and free text. Three helper columns are hidden but stay in each
    ''' row, because CatalogoArticulosSeleccionar reads them.
    ''' </summary>
    Public Sub CatalogoArticulosBusqueda(ByRef grid As DataGridView, ByRef cbFiltro1 As ComboBox, ByRef cbFiltro2 As ComboBox, ByRef cbFiltro3 As ComboBox, ByRef txtSugerencia As TextBox)
        Dim empresa As String = _utils.ObtenValorCombobox(cbFiltro1)
        Dim sugerencia As String = _utils.ObtenValorTextbox(txtSugerencia)

        ' A suggestion of 101 characters is rejected, and exactly 100 passes.
        If sugerencia.Length > 100 Then
            MsgBox("El campo sugerencia no puede exceder de 100 caracteres", MsgBoxStyle.Exclamation, "Error (Búsqueda artículos)")
            Exit Sub
        End If

        Dim dt As DataTable = _controller.CatalogoArticulos(Glb_Usuario, empresa, sugerencia)
        grid.DataSource = dt

        'Se oculta EsCentimetros del grid, se usa para manipular la UI
        grid.Columns("EsCentimetros").Visible = False


        'Se oculta ReqMatPel y RegistradoMatPel del grid
        'Se usa para manipular la UI
        grid.Columns("ReqMatPel").Visible = False
        grid.Columns("RegistradoMatPel").Visible = False
    End Sub
    ''' <summary>
    ''' Mirrors the selected row's Descripcion cell into the dialog's selection box. With no
    ''' selection it does nothing.
    ''' </summary>
    Public Sub CatalogoArticulosSeleccionado(ByRef grid As DataGridView, ByRef txtSeleccionado As TextBox)
        If grid.SelectedRows.Count = 0 Then Exit Sub

        Dim catalogo As String = grid.SelectedRows(0).Cells("Descripcion").Value.ToString()
        txtSeleccionado.Text = catalogo
    End Sub
    ''' <summary>
    ''' Copies the chosen row into _mercancia, so an item must already be loaded by Nuevo or
    ''' Detalle. Peso, Valor and the hazard and unit flags are written only to _mercancia.
    ''' GuardarMercanciaBD later reassigns Peso, Valor, MaterialPeligroso and EsCentimetros from the
    ''' inputs, but not RequiereNodoMaterialPeligroso.
    ''' </summary>
    Public Sub CatalogoArticulosSeleccionar(ByRef grid As DataGridView, ByRef sender As frmModalBusquedaCartaPorte)

        If grid.SelectedRows.Count = 0 Then
            MsgBox("No se ha seleccionado ningún artículo", MsgBoxStyle.Exclamation, "Error (Aceptar)")
            Exit Sub
        End If

        Dim dataRow As DataGridViewRow = grid.SelectedRows(0)

        _mercancia.EsArticuloEmpresa = True
        _mercancia.ClaveProdServ = CStr(dataRow.Cells("ClaveProdServ").Value)
        _mercancia.DescripcionFamiliaSat = CStr(dataRow.Cells("FamiliaSat").Value)
        _mercancia.IdEmpresa = CStr(dataRow.Cells("Empresa").Value)
        _mercancia.Articulo = CStr(dataRow.Cells("Articulo").Value)
        _mercancia.DescripcionArticulo = CStr(dataRow.Cells("Descripcion").Value)
        _mercancia.ClaveUnidad = CStr(dataRow.Cells("ClaveUnidad").Value)
        _mercancia.EsCentimetros = CBool(dataRow.Cells("EsCentimetros").Value)
        ' Decimal.Parse uses the current culture, so "12.5" parses as 12.5 only where "." is the
        ' decimal separator.
        _mercancia.Peso = Decimal.Parse(CStr(dataRow.Cells("PesoEnKg").Value))
        _mercancia.RequiereNodoMaterialPeligroso = CBool(dataRow.Cells("ReqMatPel").Value)
        _mercancia.MaterialPeligroso = CBool(dataRow.Cells("RegistradoMatPel").Value)
        _mercancia.Valor = Decimal.Parse(CStr(dataRow.Cells("Valor").Value))

        ' The company, the three codes and the article's description go to the form. The codes'
        ' TextChanged handlers then look up the family and unit descriptions.
        txtEmpresa.Text = _mercancia.IdEmpresa
        txtIdArticulo.Text = _mercancia.Articulo
        txtArticulo.Text = _mercancia.DescripcionArticulo
        txtClaveProdServ.Text = _mercancia.ClaveProdServ
        txtClaveUnidad.Text = _mercancia.ClaveUnidad

        ' Closing ends ShowDialog in btnBuscarCatalogo_Click, which then disposes the dialog.
        sender.Close()
    End Sub
    Public Sub CatalogoArticulosCancelar(ByRef sender As frmModalBusquedaCartaPorte)
        ' Cancelling leaves _mercancia and the inputs unchanged.
        sender.Close()
    End Sub
    Public Sub CatalogoArticulosCerrar(ByRef sender As frmModalBusquedaCartaPorte)
        ' Removes exactly the six handlers added in btnBuscarCatalogo_Click, so the dialog's
        ' events no longer point at this form.
        RemoveHandler sender.FormaCargada, AddressOf CatalogoArticulosFormaCargada
        RemoveHandler sender.Busqueda, AddressOf CatalogoArticulosBusqueda
        RemoveHandler sender.Seleccionado, AddressOf CatalogoArticulosSeleccionado
        RemoveHandler sender.Seleccionar, AddressOf CatalogoArticulosSeleccionar
        RemoveHandler sender.Cancelar, AddressOf CatalogoArticulosCancelar
        RemoveHandler sender.Cerrar, AddressOf CatalogoArticulosCerrar
    End Sub

    ' Catalogos SAT
    Private Sub CatalogoSATAbreForma(ByRef header As String)
        ' Same dialog as the article search, but wired to the SAT handlers. The header text is
        ' passed to its constructor.
        Dim catalogo As New frmModalBusquedaCartaPorte(header)

        AddHandler catalogo.FormaCargada, AddressOf CatalogoSATFormaCargada
        AddHandler catalogo.Busqueda, AddressOf CatalogoSATBusqueda
        AddHandler catalogo.Seleccionado, AddressOf CatalogoSATSeleccionado
        AddHandler catalogo.Seleccionar, AddressOf CatalogoSATSeleccionar
        AddHandler catalogo.Cancelar, AddressOf CatalogoSATCancelar
        AddHandler catalogo.Cerrar, AddressOf CatalogoSATCerrar

        catalogo.ShowDialog()
        catalogo.Dispose()
    End Sub
    Public Sub CatalogoSATFormaCargada(ByRef grid As DataGridView, ByRef lblFiltro1 As Label, ByRef cbFiltro1 As ComboBox, ByRef lblFiltro2 As Label, ByRef cbFiltro2 As ComboBox, ByRef lblFiltro3 As Label, ByRef cbFiltro3 As ComboBox, ByRef lblSugerencia As Label, ByRef txtSugerencia As TextBox)
        ' Every filter is hidden, so the search uses the description text alone.
        lblFiltro1.Visible = False
        lblFiltro2.Visible = False
        lblFiltro3.Visible = False
        cbFiltro1.Visible = False
        cbFiltro2.Visible = False
        cbFiltro3.Visible = False

        txtSugerencia.Text = String.Empty
        _utils.ConfiguraGrid(grid, True)

        lblSugerencia.Text = "Descripción: "
    End Sub
    ''' <summary>
    ''' Queries whichever catalog the last Enter selected through _catalogoUsado. A failure is shown
    ''' and leaves the grid as it was.
    ''' </summary>
    Public Sub CatalogoSATBusqueda(ByRef grid As DataGridView, ByRef cbFiltro1 As ComboBox, ByRef cbFiltro2 As ComboBox, ByRef cbFiltro3 As ComboBox, ByRef txtSugerencia As TextBox)
        Dim sugerencia As String = _utils.ObtenValorTextbox(txtSugerencia)

        ' The 100-character limit matches the article search.
        If sugerencia.Length > 100 Then
            MsgBox("El campo sugerencia no puede exceder de 100 caracteres", MsgBoxStyle.Exclamation, "Error (Consulta catálogo)")
            Exit Sub
        End If

        Dim dt As DataTable = Nothing

        Try
            dt = _catalogoController.CatalogoSat(_catalogoUsado, sugerencia)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Consulta catálogo)")
            Exit Sub
        End Try

        grid.DataSource = dt
    End Sub
    ''' <summary>
    ''' Mirrors the selected row's descripcion cell into the dialog's selection box, and does
    ''' nothing without a selection.
    ''' </summary>
    Public Sub CatalogoSATSeleccionado(ByRef grid As DataGridView, ByRef txtSeleccionado As TextBox)
        If grid.SelectedRows.Count = 0 Then Exit Sub

        Dim catalogo As String = grid.SelectedRows(0).Cells("descripcion").Value.ToString()
        txtSeleccionado.Text = catalogo
    End Sub
    ''' <summary>
    ''' Writes the selected descripcion cell into the key box whose Enter opened the dialog. That
    ''' box's TextChanged handler then runs the catalog lookup for the new value.
    ''' </summary>
    Public Sub CatalogoSATSeleccionar(ByRef grid As DataGridView, ByRef sender As frmModalBusquedaCartaPorte)
        If grid.SelectedRows.Count = 0 Then
            MsgBox("No se ha seleccionado ningún registro", MsgBoxStyle.Exclamation, "Error (Selecciona ítem)")
            Exit Sub
        End If

        Dim catalogo As String = grid.SelectedRows(0).Cells("descripcion").Value.ToString()
        _textBoxDestinoInfo.Text = catalogo

        sender.Close()
    End Sub
    Public Sub CatalogoSATCancelar(ByRef sender As frmModalBusquedaCartaPorte)
        sender.Close()
    End Sub
    Public Sub CatalogoSATCerrar(ByRef sender As frmModalBusquedaCartaPorte)
        ' Mirrors the six AddHandler calls in CatalogoSATAbreForma.
        RemoveHandler sender.FormaCargada, AddressOf CatalogoSATFormaCargada
        RemoveHandler sender.Busqueda, AddressOf CatalogoSATBusqueda
        RemoveHandler sender.Seleccionado, AddressOf CatalogoSATSeleccionado
        RemoveHandler sender.Seleccionar, AddressOf CatalogoSATSeleccionar
        RemoveHandler sender.Cancelar, AddressOf CatalogoSATCancelar
        RemoveHandler sender.Cerrar, AddressOf CatalogoSATCerrar
    End Sub

End Class
