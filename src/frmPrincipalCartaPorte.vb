' Main window of a carta porte editor: six tab buttons each build a child form that shares one
' CartaPorteController, and SustituyeForma embeds it in pnlForma after an access check. The child
' form for the current tab is kept in _frm, which the save button uses to pick the right save
' routine. Until _llaveCartaPorte is set, only the origin tab opens. Once the origin form raises
' ModificacionExitosa, CreacionExitosa stores the new keys and rebuilds the controller. The finish
' and export buttons then pass that key to OperacionesController.
Imports torreVio.CreacionCartaPorte
Imports Newtonsoft.Json
Public Class frmPrincipalCartaPorte

    ''' <summary>
    ''' Child form currently embedded in pnlForma; Nothing until the first tab is shown, and put
    ''' back to the previous form when a tab switch fails.
    ''' </summary>
    Private _frm As Form
    Private _cartaPorteController As CartaPorteController
    Private _operacionesController As OperacionesController
    ''' <summary>
    ''' Stays Nothing or empty until a key is passed to the constructor or the origin form reports a
    ''' save, and SustituyeForma uses that emptiness to allow only the origin tab.
    ''' </summary>
    Private _llaveCartaPorte As String
    Private _utils As Utils
    ''' <summary>
    ''' Highlight for the strip under the active tab; QuitarTabSeleccionado resets all strips to
    ''' Transparent before it is applied.
    ''' </summary>
    Private ColorTabSeleccionado As Color = Color.FromArgb(255, 108, 0)


    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        _cartaPorteController = New CartaPorteController()
        _operacionesController = New OperacionesController()
        _utils = New Utils()
        _frm = Nothing
    End Sub

    Sub New(llaveCartaPorte As String, llaveTraslado As String)

        ' The parameterless constructor runs first, so the controller it creates is replaced on
        ' the next line by one bound to both keys.
        Me.New()
        _llaveCartaPorte = llaveCartaPorte
        _cartaPorteController = New CartaPorteController(llaveTraslado, llaveCartaPorte)

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    'Este handler es para recibir cuando la carta porte se creó exitósamente en el formulario de origen.
    '(Si es exitósa, la clave de la carta porte debe zerse)
    Private Sub CreacionExitosa(ByVal llaveTraslado As String, ByVal llaveCartaPorte As String)
        _llaveCartaPorte = llaveCartaPorte
        ' Only forms built after this point receive the new controller; the origin form already on
        ' screen keeps the instance it was constructed with.
        _cartaPorteController = New CartaPorteController(llaveTraslado, llaveCartaPorte)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        ' Opens the origin tab on load, so the window never starts with an empty panel.
        btnOrigen_Click(Nothing, Nothing)
    End Sub

    'Refactorizacion
    Private Sub SustituyeForma(ByRef nuevaForma As Form, ByRef nombreVerificacion As String, Pestana As Panel, ByRef esOrigen As Boolean)

        ' Any error in this method, such as a failed access query or an empty result, jumps to the
        ' end, where it is shown and the tab that was open is put back.
        Dim formaAnterior As Form = _frm
        On Error GoTo L2
        ' An empty key means nothing has been saved yet: the origin tab skips the access query,
        ' and every other tab is refused.
        If String.IsNullOrWhiteSpace(_llaveCartaPorte) Then
            If Not esOrigen Then
                MsgBox("Es necesario crear un origen", vbExclamation, "Error (Cambiar pestaña)")
                nuevaForma.Dispose()
                Exit Sub
            End If
        ElseIf Not CBool(_operacionesController.ConsultaAccesos(_llaveCartaPorte).Rows(0)(nombreVerificacion)) Then
            MsgBox("No es posible acceder a esta pestaña todavía.", vbExclamation, "Error (Cambiar pestaña)")
            nuevaForma.Dispose()
            Exit Sub
        End If
        ' Clearing the panel also removes the previous form, which is why the error path adds it
        ' back when it is missing.
        pnlForma.Controls.Clear()
        ' A Windows Forms form must stop being top-level before it can be added as a child control
        ' of a panel.
        nuevaForma.TopLevel = False
        _frm = nuevaForma
        _frm.Dock = DockStyle.Fill
        pnlForma.Controls.Add(nuevaForma)
        _frm.Show()
        ' The old form is disposed only after the new one is shown, so a failure before this point
        ' can still restore it.
        If formaAnterior IsNot Nothing Then formaAnterior.Dispose()
        ' Only the tab whose form is now shown is marked; all strips are cleared first so that only
        ' one tab shows as selected.
        QuitarTabSeleccionado()
        Pestana.BackColor = ColorTabSeleccionado
        Exit Sub
L2:
        MsgBox(Err.Description, vbExclamation, "Error (Cambiar pestaña)")
        nuevaForma.Dispose()
        _frm = formaAnterior
        If formaAnterior IsNot Nothing AndAlso Not pnlForma.Controls.Contains(formaAnterior) Then pnlForma.Controls.Add(formaAnterior)
    End Sub

    Private Sub SustituyeForma(ByRef nuevaForma As Form, ByRef nombreVerificacion As String, Pestana As Panel)
        ' Every tab except the origin calls this overload, so without a key they are always
        ' refused.
        SustituyeForma(nuevaForma, nombreVerificacion, Pestana, False)
    End Sub


    Private Sub GuardaForma()
        If _frm IsNot Nothing Then
            ' Editing is allowed only when the first row of the general data has puedeEditar
            ' exactly "S"; any other value blocks saving for every tab.
            If Not _cartaPorteController.ObtenDatosGenerales().Rows(0)("puedeEditar").ToString().Equals("S") Then
                MsgBox("Ya no es posible editar este documento", vbExclamation, "Error (Guardar)")
                Exit Sub
            End If
            ' The exact runtime type is compared, so each child form class needs its own branch; a
            ' type with no branch makes the button do nothing.
            If _frm.[GetType]() Is GetType(frmUbicacion) Then
                DirectCast(_frm, frmUbicacion).Guardar()
            ElseIf _frm.[GetType]() Is GetType(frmDestinosIntermedios) Then
                DirectCast(_frm, frmDestinosIntermedios).GuardarModificacion()
            ElseIf _frm.[GetType]() Is GetType(frmMercancia) Then
                ' Goods are saved from the merchandise form's own button, so here the user only
                ' gets a reminder.
                MsgBox("Por favor, utilice el botón de la pestaña", vbExclamation, "Error (Guarda mercancía)")
            ElseIf _frm.[GetType]() Is GetType(frmTransporte) Then
                DirectCast(_frm, frmTransporte).Guarda()
            ElseIf _frm.[GetType]() Is GetType(frmOperador) Then
                DirectCast(_frm, frmOperador).Guardar()
            End If
        End If
    End Sub

    Private Sub Exportar()

        Dim tabla As DataTable = Nothing

        Try
            tabla = _operacionesController.ExportarCartaPorte(_llaveCartaPorte)
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, "Error (Exportar carta porte)")
            Exit Sub
        End Try

        ' A Nothing or empty result ends the method without any message.
        If tabla IsNot Nothing AndAlso tabla.Rows.Count <> 0 Then
            Dim response As DataRow = tabla.Rows(0)
            Dim operacionExitosa As Boolean = CBool(response("operacionExitosa"))
            Dim mensaje As String = response("mensaje").ToString()
            Dim llaveTraslado As String = response("LlaveGeneradaTraslado").ToString()
            Dim llaveCartaPorte As String = response("LlaveGeneradaCartaPorte").ToString()
            Dim pathGuardado As String = String.Empty
            If operacionExitosa Then
                ' The user picks the destination file only after the server reports success, so a
                ' failed export never opens the dialog.
                pathGuardado = _utils.ObtenPath("Archivos JSON (*.JSON)|*.json")
            Else
                MsgBox(mensaje, vbExclamation, "Error (Exporta carta porte)")
                Exit Sub
            End If
            If String.IsNullOrWhiteSpace(pathGuardado) Then
                MsgBox("No se seleccionó ninguna ruta para exportar el archivo", vbExclamation, "Error (Exportar carta porte)")
                Exit Sub
            End If
            ' The file holds only the two generated keys wrapped in ObjetoExportacion, serialized
            ' with Json.NET.
            Dim JsonData As String = JsonConvert.SerializeObject(New ObjetoExportacion(llaveTraslado, llaveCartaPorte))
            Try
                IO.File.WriteAllText(pathGuardado, JsonData)
                MsgBox("Archivo generado éxitosamente", vbInformation, "Éxito (Exportar carta porte)")
            Catch ex As Exception
                MsgBox(ex.Message, vbExclamation, "Error (Exportar carta porte)")
            End Try
        End If

    End Sub

    Private Sub btnOrigen_Click(sender As Object, e As EventArgs) Handles btnOrigen.Click
        Dim llaveUbicacionOrigen As String = String.Empty
        Dim indiceUbicaciones As DataTable = _cartaPorteController.ObtenIndiceUbicaciones()
        For Each row As DataRow In indiceUbicaciones.Rows
            ' Takes the first location flagged as origin; if none exists the key stays empty and
            ' frmUbicacion gets an empty location key.
            If CBool(row("EsOrigen")) Then
                llaveUbicacionOrigen = row("IDUbicacion").ToString()
                Exit For
            End If
        Next
        Dim nuevaForma As Form = New frmUbicacion(_cartaPorteController, "OR", llaveUbicacionOrigen)
        SustituyeForma(nuevaForma, "PuedeAccederPestanaOrigen", PanelSelectedOrigen, True)
        ' The handler is attached only if the form was actually installed; a refused form has
        ' already been disposed.
        If _frm Is nuevaForma Then
            AddHandler DirectCast(_frm, frmUbicacion).ModificacionExitosa, AddressOf CreacionExitosa
        End If
    End Sub

    Private Sub btnDestino_Click(sender As Object, e As EventArgs) Handles btnDestino.Click
        Dim llaveUbicacionDestino As String = String.Empty
        Dim indiceUbicaciones As DataTable = _cartaPorteController.ObtenIndiceUbicaciones()
        For Each row As DataRow In indiceUbicaciones.Rows
            ' Same search as the origin tab, using the final-destination flag instead.
            If CBool(row("EsDestinoFinal")) Then
                llaveUbicacionDestino = row("IDUbicacion").ToString()
                Exit For
            End If
        Next
        Dim nuevaForma As Form = New frmUbicacion(_cartaPorteController, "DE", llaveUbicacionDestino)
        SustituyeForma(nuevaForma, "PuedeAccederPestanaDestinos", PanelSelectedDestino)
    End Sub

    Private Sub btnDestinosIntermedios_Click(sender As Object, e As EventArgs) Handles btnDestinosIntermedios.Click
        Dim nuevaForma As Form = New frmDestinosIntermedios(_cartaPorteController)
        SustituyeForma(nuevaForma, "PuedeAccederPestanaDestinosIntermedios", PanelSelectedParadas)
    End Sub

    Private Sub btnCarga_Click(sender As Object, e As EventArgs) Handles btnCarga.Click
        Dim nuevaForma As Form = New frmMercancia(_cartaPorteController)
        SustituyeForma(nuevaForma, "PuedeAccederPestanaMercancias", PanelSelectedCarga)
    End Sub

    Private Sub btnTransporte_Click(sender As Object, e As EventArgs) Handles btnTransporte.Click
        Dim nuevaForma As Form = New frmTransporte(_cartaPorteController)
        SustituyeForma(nuevaForma, "PuedeAccederPestanaTransporte", PanelSelectedTransporte)
    End Sub

    Private Sub btnOperador_Click(sender As Object, e As EventArgs) Handles btnOperador.Click
        Dim nuevaForma As Form = New frmOperador(_cartaPorteController)
        SustituyeForma(nuevaForma, "PuedeAccederPestanaOperador", PanelSelectedOperador)
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        ' Any answer other than No closes the window.
        If MsgBox("¿Está seguro de que desea salir?", vbYesNo, "Cerrar") <> vbNo Then
            Me.Close()
        End If
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        GuardaForma()
    End Sub

    Private Sub btnFinalizar_Click(sender As Object, e As EventArgs) Handles btnFinalizar.Click
        Dim mensaje As String = String.Empty
        Dim titulo As String = String.Empty
        Dim icono As MsgBoxStyle = vbOKOnly
        Try
            ' The message shown afterwards is whatever mensaje holds once TerminarCartaPorte
            ' returns; the company and branch come from global values.
            Dim exito As Boolean = _operacionesController.TerminarCartaPorte(_llaveCartaPorte, Glb_Id_Empresa, Glb_Id_Sucursal, mensaje)
            ' IIf picks the icon and title from the same result, giving information on success and
            ' exclamation on failure.
            icono = CType(IIf(exito, vbInformation, vbExclamation), MsgBoxStyle)
            titulo = CType(IIf(exito, "Éxito (Terminar carta porte)", "Error (Terminar carta porte)"), String)
            MsgBox(mensaje, icono, titulo)
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, "Error (Terminar carta porte)")
        End Try
    End Sub

    Private Sub btnExportar_Click(sender As Object, e As EventArgs) Handles btnExportar.Click
        Exportar()
    End Sub

    Private Sub gpMenu_Enter(sender As Object, e As EventArgs) Handles gpMenu.Enter
    End Sub

    Private Sub frmPrincipalCartaPorte_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frmPrincipalCartaPorte_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        ' The six tab panels share the menu width equally; for a width of 1000, 1000 / 6 = 166.67,
        ' which is rounded to 167 when assigned to each integer Width.
        Dim anchoPestana As Double = Me.gpMenu.Size.Width / 6
        Me.pnlOrigen.Width = anchoPestana
        Me.pnlDestino.Width = anchoPestana
        Me.pnlCarga.Width = anchoPestana
        Me.pnlTransporte.Width = anchoPestana
        Me.pnlOperador.Width = anchoPestana
        Me.pnlParadas.Width = anchoPestana
    End Sub

    ' Managers del menu
    Private Sub QuitarTabSeleccionado()
        ' Resets all six strips; SustituyeForma then colors only the tab whose form it just
        ' installed.
        Me.PanelSelectedOrigen.BackColor = Color.Transparent
        Me.PanelSelectedDestino.BackColor = Color.Transparent
        Me.PanelSelectedCarga.BackColor = Color.Transparent
        Me.PanelSelectedParadas.BackColor = Color.Transparent
        Me.PanelSelectedTransporte.BackColor = Color.Transparent
        Me.PanelSelectedOperador.BackColor = Color.Transparent
    End Sub

End Class
