Imports System.Text
Imports torreVio.CreacionCartaPorte

''' <summary>
''' Tab of the vehicle of a waybill. It loads the stored vehicle, checks the values with the
''' "TRANSPORTE" validator and saves them with VehiculoGuarda.
''' </summary>
Public Class frmTransporte

    Private _controller As CartaPorteController
    Private _catalogoController As CatalogosController
    Private _utils As Utils
    ''' <summary>
    ''' This holds the vehicle read at load. Guarda edits this same object and passes it to
    ''' VehiculoGuarda, so Guarda depends on CargaTransporte having run first.
    ''' </summary>
    Private _transporte As Transporte

    ''' <summary>
    ''' The vehicle calls need a controller built with the waybill keys, so one is made here from the
    ''' keys of the one received.
    ''' </summary>
    Public Sub New(ByRef controller As CartaPorteController)
        InitializeComponent()
        ' Only the two keys of the received controller are read; every call from this tab goes
        ' through the new controller.
        _controller = New CartaPorteController(controller.LlaveGeneradaTraslado, controller.LlaveGeneradaCartaPorte)
        _catalogoController = New CatalogosController
        _utils = New Utils
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ' CargaTransporte runs after MyBase.OnLoad, so any Load event handlers have already run
        ' before the boxes are filled.
        CargaTransporte()
    End Sub

    Private Sub CargaTransporte()
        _transporte = _controller.ObtenerDatosVehiculo()
        ' Setting this text fires its TextChanged handler, which fills the permit description from
        ' the catalogue; the vehicle configuration box below works the same way.
        txtTipoPermSCT.Text = _transporte.PermSct
        txtNumPermSCT.Text = _transporte.NumPermisoSct
        txtConfigVehicular.Text = _transporte.ConfigVehicular
        txtAnioModelo.Text = _transporte.AnioModelo
        txtPlaca.Text = _transporte.Placa
        ' A zero weight is shown as an empty box rather than "0"; e.g. 0D gives "" and 12.5 gives
        ' "12.5".
        txtPesoVehicular.Text = IIf(_transporte.PesoVehicular = 0D, String.Empty, _transporte.PesoVehicular.ToString())
        txtAseguradora.Text = _transporte.Aseguradora
        txtPoliza.Text = _transporte.Poliza
        ' The prima follows the same rule: a stored 0 appears as an empty box.
        txtPrima.Text = IIf(_transporte.PrimaSeguro = 0D, String.Empty, _transporte.PrimaSeguro.ToString())
        txtAseguradoraMedAmbiente.Text = _transporte.AseguradoraMedAmbiente
        txtPolizaMedAmbiente.Text = _transporte.PolizaMedAmbiente
        txtAseguradoraCarga.Text = _transporte.AseguradoraCarga
        txtPolizaCarga.Text = _transporte.PolizaCarga
        ' Setting Checked raises CheckedChanged only when the value actually changes. The explicit
        ' ToggleRemolques call at the end therefore sets the trailer boxes even when nothing
        ' changed.
        cbxLogisticaInversa.Checked = _transporte.LogisticaInversa
        cbxRemolque1.Checked = _transporte.TieneRemolque1
        txtSubTipoRem1.Text = _transporte.SubTipoRem1
        txtPlaca1.Text = _transporte.Placa1
        cbxRemolque2.Checked = _transporte.TieneRemolque2
        txtSubTipoRem2.Text = _transporte.SubTipoRem2
        txtPlaca2.Text = _transporte.Placa2
        ToggleRemolques()
    End Sub

    Private Sub txtTipoPermSCT_TextChanged(sender As Object, e As EventArgs) Handles txtTipoPermSCT.TextChanged
        ' The description is looked up again on every change of the text, so a partial code typed
        ' along the way gets whatever the catalogue returns for it.
        txtDescripcionTipoPermSCT.Text = _catalogoController.ObtenDescripcionCatalogo(_utils.ObtenValorTextbox(txtTipoPermSCT), _catalogoController.CATALOGO_SAT_DESCRIPCION_TIPO_PERMISO)
    End Sub

    Private Sub txtConfigVehicular_TextChanged(sender As Object, e As EventArgs) Handles txtConfigVehicular.TextChanged
        txtDescripcionConfigVehicular.Text = _catalogoController.ObtenDescripcionCatalogo(_utils.ObtenValorTextbox(txtConfigVehicular), _catalogoController.CATALOGO_SAT_DESCRIPCION_CONFIG_VEHICULAR)
    End Sub

    Private Sub cbxRemolque_CheckedChanged(sender As Object, e As EventArgs) Handles cbxRemolque1.CheckedChanged, cbxRemolque2.CheckedChanged
        ToggleRemolques()
    End Sub

    Private Sub ToggleRemolques()
        ' Each trailer's boxes are enabled only while its check box is ticked. Disabling a box
        ' keeps its text, but Guarda stores the subtype and plate only for ticked trailers.
        txtPropRemolque1.Enabled = cbxRemolque1.Checked
        txtSubTipoRem1.Enabled = cbxRemolque1.Checked
        txtPlaca1.Enabled = cbxRemolque1.Checked
        txtPropRemolque2.Enabled = cbxRemolque2.Checked
        txtSubTipoRem2.Enabled = cbxRemolque2.Checked
        txtPlaca2.Enabled = cbxRemolque2.Checked
    End Sub

    Private Function ObtenDiccionario() As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)
        Dim id As New Identificadores.Transporte()
        ' The trailer count is 0 to 2, taken from the check boxes; e.g. only the second ticked
        ' gives 1.
        Dim remolques As Integer = IIf(cbxRemolque1.Checked, 1, 0) + IIf(cbxRemolque2.Checked, 1, 0)

        ' The keys come from Identificadores.Transporte. Dictionary.Add throws if two of them were
        ' equal.
        d.Add(id.TipoPermSCT, _utils.ObtenValorTextbox(txtTipoPermSCT))
        d.Add(id.NumPermSCT, _utils.ObtenValorTextbox(txtNumPermSCT))
        d.Add(id.ConfVehicular, _utils.ObtenValorTextbox(txtConfigVehicular))
        d.Add(id.AnioModelo, _utils.ObtenValorTextbox(txtAnioModelo))
        d.Add(id.Placa, _utils.ObtenValorTextbox(txtPlaca))
        d.Add(id.Aseguradora, _utils.ObtenValorTextbox(txtAseguradora))
        d.Add(id.Poliza, _utils.ObtenValorTextbox(txtPoliza))
        d.Add(id.Prima, _utils.ObtenValorTextbox(txtPrima))
        ' The hazardous goods total comes from the controller, not from a box on this tab, and
        ' goes to the validator alongside the vehicle fields.
        d.Add(id.CantidadMaterialPeligroso, _controller.ObtenerTotalMercanciasPeligrosas().ToString())
        d.Add(id.AseguradoraMedioAmbiente, _utils.ObtenValorTextbox(txtAseguradoraMedAmbiente))
        d.Add(id.PolizaMedioAmbiente, _utils.ObtenValorTextbox(txtPolizaMedAmbiente))
        ' All trailer fields are sent even when unticked; the validator receives NoRemolques to
        ' tell which ones apply.
        d.Add(id.NoRemolques, remolques.ToString())
        d.Add(id.PropRemolque1, _utils.ObtenValorTextbox(txtPropRemolque1))
        d.Add(id.SubtipoRemolque1, _utils.ObtenValorTextbox(txtSubTipoRem1))
        d.Add(id.PlacaRemolque1, _utils.ObtenValorTextbox(txtPlaca1))
        d.Add(id.PropRemolque2, _utils.ObtenValorTextbox(txtPropRemolque2))
        d.Add(id.SubtipoRemolque2, _utils.ObtenValorTextbox(txtSubTipoRem2))
        d.Add(id.PlacaRemolque2, _utils.ObtenValorTextbox(txtPlaca2))
        d.Add(id.PesoVehicular, _utils.ObtenValorTextbox(txtPesoVehicular))

        Return d
    End Function

    ''' <summary>
    ''' Saves only when the validator accepts the values; its messages are shown together.
    ''' </summary>
    Public Sub Guarda()
        Dim errores As New StringBuilder
        ' The "TRANSPORTE" key selects the validator that checks this tab's values.
        Dim validador As Validacion.IValidador = _controller.ObtenValidador("TRANSPORTE")

        ' The validator writes its messages into errores. On rejection nothing in _transporte is
        ' changed and nothing is saved.
        If Not validador.Validar(ObtenDiccionario(), errores) Then
            MsgBox("Errores al validar: " & Environment.NewLine & errores.ToString(), MsgBoxStyle.Exclamation, "Error (Validar transporte)")
            Exit Sub
        End If

        _transporte.PermSct = _utils.ObtenValorTextbox(txtTipoPermSCT)
        _transporte.NumPermisoSct = _utils.ObtenValorTextbox(txtNumPermSCT)
        _transporte.ConfigVehicular = _utils.ObtenValorTextbox(txtConfigVehicular)
        _transporte.AnioModelo = _utils.ObtenValorTextbox(txtAnioModelo)
        _transporte.Placa = _utils.ObtenValorTextbox(txtPlaca)
        ' The weight goes through Decimal.Parse.
        _transporte.PesoVehicular = Decimal.Parse(_utils.ObtenValorTextbox(txtPesoVehicular))
        _transporte.Aseguradora = _utils.ObtenValorTextbox(txtAseguradora)
        _transporte.Poliza = _utils.ObtenValorTextbox(txtPoliza)
        Dim prima As Decimal = 0D
        ' TryParse leaves prima at 0 when the box is empty or holds text that is not a number, so
        ' such a prima is stored as 0.
        Decimal.TryParse(_utils.ObtenValorTextbox(txtPrima), prima)
        _transporte.PrimaSeguro = prima
        _transporte.AseguradoraMedAmbiente = _utils.ObtenValorTextbox(txtAseguradoraMedAmbiente)
        _transporte.PolizaMedAmbiente = _utils.ObtenValorTextbox(txtPolizaMedAmbiente)
        _transporte.AseguradoraCarga = _utils.ObtenValorTextbox(txtAseguradoraCarga)
        _transporte.PolizaCarga = _utils.ObtenValorTextbox(txtPolizaCarga)
        _transporte.LogisticaInversa = cbxLogisticaInversa.Checked
        _transporte.TieneRemolque1 = cbxRemolque1.Checked
        ' A trailer's subtype and plate are stored only when its box is ticked; otherwise "" is
        ' stored, replacing any earlier value.
        _transporte.SubTipoRem1 = IIf(cbxRemolque1.Checked, _utils.ObtenValorTextbox(txtSubTipoRem1), String.Empty)
        _transporte.Placa1 = IIf(cbxRemolque1.Checked, _utils.ObtenValorTextbox(txtPlaca1), String.Empty)
        _transporte.TieneRemolque2 = cbxRemolque2.Checked
        _transporte.SubTipoRem2 = IIf(cbxRemolque2.Checked, _utils.ObtenValorTextbox(txtSubTipoRem2), String.Empty)
        _transporte.Placa2 = IIf(cbxRemolque2.Checked, _utils.ObtenValorTextbox(txtPlaca2), String.Empty)

        Dim msg As String = String.Empty
        Try
            ' VehiculoGuarda fills msg, and its result decides the icon and the title. Only this
            ' save call is inside the Try.
            Dim result As Boolean = _controller.VehiculoGuarda(_transporte, msg)
            MsgBox(msg, IIf(result, MsgBoxStyle.Information, MsgBoxStyle.Exclamation), IIf(result, "Éxito (Guarda transporte)", "Error (Guarda transporte)"))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Guarda transporte)")
        End Try
    End Sub

End Class
