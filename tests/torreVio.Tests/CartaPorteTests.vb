Imports torreVio.CreacionCartaPorte

''' <summary>Carta porte: a waybill's tabs are filled in as typed, checked by their validators and
''' saved to the stand-in host.</summary>
<Collection("Ventanas")>
Public Class CartaPorteTests
    Implements IDisposable

    ''' <summary>
    ''' Each pair becomes a row of the parameters table the validators read. Limits are kept as
    ''' text, and country lists are joined by semicolons. The patterns match the values typed
    ''' further down: "64000" fits REGEXP_CP's five digits, "08:30" fits REGEXP_HORA, and
    ''' "GOML800101AB1" (four letters, six digits, three characters) fits REGEXP_RFC_PERSONA_FISICA.
    ''' </summary>
    Private Shared ReadOnly Numericos As New Dictionary(Of String, String) From {
        {"MAXLON_NOMBRE", "40"}, {"MAXLON_APPS", "40"}, {"MAXLON_CALLE", "100"}, {"MAXLON_REFERENCIA", "100"},
        {"LONGMAX_DESCART", "100"}, {"MAX_NOMRAZ", "100"}, {"MAX_APPATERNO", "40"}, {"MAX_APMATERNO", "40"},
        {"MAX_CALLE", "100"}, {"MAX_REFERENCIA", "100"},
        {"REGEXP_RFC", "^[A-Z&Ñ]{3,4}[0-9]{6}[A-Z0-9]{3}$"}, {"REGEXP_CARACTERES_NOVALIDOS", "[|]"},
        {"REGEXP_RFC_PERSONA_FISICA", "^[A-Z&Ñ]{4}[0-9]{6}[A-Z0-9]{3}$"}, {"REGEXP_RFC_PERSONA_MORAL", "^[A-Z&Ñ]{3}[0-9]{6}[A-Z0-9]{3}$"},
        {"REGEXP_SA", "S\.A\."}, {"REGEXP_CP", "^[0-9]{5}$"}, {"REGEXP_HORA", "^([01][0-9]|2[0-3]):[0-5][0-9]$"},
        {"PAISES_CON_EDOS", "MEX;USA"}, {"PAISES_CON_MUN_LOC", "MEX"}}

    ''' <summary>
    ''' Message keys. Each key is stored with the text "Falta " plus the key itself, so a test can
    ''' expect an exact message such as "Falta INGRESE_CALLE" and see which rule refused the input.
    ''' </summary>
    Private Shared ReadOnly Claves As String() = {
        "INCORRECTO_APELLIDO", "INCORRECTO_NOMBRE", "INCORRECTO_REFERENCIA", "INGRESE_APELLIDOS", "INGRESE_ANIO",
        "INGRESE_ASEGURADORA", "INGRESE_CADPRODSERV", "INGRESE_CALLE", "INGRESE_CANTIDAD", "INGRESE_COLONIA",
        "INGRESE_CONVEH", "INGRESE_CP", "INGRESE_CVEEMB", "INGRESE_CVEMATPEL", "INGRESE_CVEUNIDAD", "INGRESE_DATOSMEDAMB",
        "INGRESE_DESC_ART", "INGRESE_ESTADO", "INGRESE_FRA", "INGRESE_MUNLOC", "INGRESE_NOEXTINT", "INGRESE_NUMLICENCIA",
        "INGRESE_NUMPERM", "INGRESE_NUMREGIDTRIB", "INGRESE_PAIS", "INGRESE_PED", "INGRESE_PESO", "INGRESE_PLACA",
        "INGRESE_PLACASREM", "INGRESE_POLIZA", "INGRESE_PRIMA", "INGRESE_PROPREM", "INGRESE_RFC", "INGRESE_TIPOFIGURA",
        "INGRESE_TIPOPERM", "INGRESE_TIPOREM", "INGRESE_VALOR", "IMPORTE_ART", "PESO_VEHICULAR",
        "RFC_NO_VALIDO", "NUMREG_IDTRIB", "INCORRECTO_SA", "INGRESE_NOMBRE", "INGRESE_AL_MENOS_UN_APELLIDO", "INGRESE_REGFIS",
        "INGRESE_CPDOMFISC", "HORA_INCORRECTA", "INGRESE_MUNICIPIO", "INGRESE_LOCALIDAD", "INGRESE_NO_EXT", "INGRESE_NO_INT"}

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this setup runs before each one. It registers
    ''' the host's answers, shows the main window and ends by clearing the call log. Tests that
    ''' register their own answer for a procedure do it after this, as the PDF test does with
    ''' AbcCartaPorte.
    ''' </summary>
    Public Sub New()
        ' Answers left from an earlier test are dropped first, so every test starts from the
        ' answers below plus its own.
        Servidor.OlvidarRespuestas()
        ' The main window has to be shown before AbrirListado clicks its menu; Dispose closes it
        ' again.
        torreVio.My.MyProject.Forms.MdiPrincipal.Show()
        'The validators' parameters (ccp.Parametros): limits and patterns, and each message as
        '"Falta <clave>" ({0} kept where the message takes one).
        Dim P As New DataTable
        ' The table has the two columns "clave" and "valor", filled in the order parameters first,
        ' then messages.
        P.Columns.Add("clave") : P.Columns.Add("valor")
        For Each N In Numericos
            P.Rows.Add(N.Key, N.Value)
        Next
        For Each C In Claves
            ' Only the three trailer messages get " {0}". The transport validator fills it with
            ' the trailer number, as the expected "Falta INGRESE_PLACASREM 1" shows.
            P.Rows.Add(C, "Falta " & C & If(C = "INGRESE_PLACASREM" OrElse C = "INGRESE_PROPREM" OrElse C = "INGRESE_TIPOREM", " {0}", ""))
        Next
        ' The tabs ask ccp.Parametros for these rows. The vehicle test expects that call once,
        ' with @ParCadPestana='TRANSPORTE'.
        Servidor.Responder("Parametros", P)
        ' A placeholder row "-01", then "MEX" and "64000". This lets every place box take "MEX"
        ' and the CP box take "64000". An untouched box sends "-01", as @ParCadResidenciaFiscal
        ' does in the origin save.
        Servidor.Responder("CatalogoLugares", Tabla({"id", "descripcion"}, {"-01", "-SELECCIONE-"}, {"MEX", "MÉXICO"}, {"64000", "64000"}))
        ' "01;1" is the figure type the operator test selects and expects back as
        ' @ParCadTipoFigura.
        Servidor.Responder("TiposFigura", Tabla({"id", "descripcion"}, {"-01", "-SELECCIONE-"}, {"01;1", "01 - Operador"}))
        Servidor.Responder("CargaDatosGeneralesCartaPorte", Tabla({"puedeEditar"}, {"S"}))
        ' Every lookup of a catalogue item's description returns "Descripción SAT" in the output
        ' parameter. This is why the fiscal regime's description, the goods' SAT family and the
        ' saved @ParCadUnidad all read that text.
        Servidor.ResponderSalida("DescripcionItemCatalogo", "@ParCadDescripcion", "Descripción SAT")
        'The list, a new waybill's index of stops and limits, the origin's save and the tabs' access.
        Servidor.Responder("FiltrosAbcCartaPorte", Tabla({"id", "descripcion"}, {"-01", "-TODAS-"}, {"S01", "MATRIZ"}), Tabla({"id", "descripcion"}, {"-01", "-TODOS-"}))
        ' The list starts with its columns but no rows. The PDF test replaces this answer with one
        ' row.
        Servidor.Responder("AbcCartaPorte", Tabla({"LlaveGeneradaCartaPorte", "LlaveGeneradaTraslado", "Sucursal", "Estatus", "FacturaRelacionada", "EstadoOrigen", "FechaSalida", "HoraSalida", "EstadoDestino", "HoraLlegada", "FechaLlegada", "Timbre", "Usuario"}))
        ' Empty answers: a new waybill has no stops yet and no limits for intermediate
        ' destinations.
        Servidor.Responder("CargaUbicacionesActivas", Tabla({"IDUbicacion", "EsOrigen", "EsDestinoFinal"}))
        Servidor.Responder("UbicacionLimitesDestinoIntermedio", Tabla({"FechaSalidaLlegada", "HoraSalidaLlegada"}))
        ' The origin's save succeeds with the message "Origen guardado", which both Pestana and
        ' the origin test expect.
        RepartoTests.Exito("UbicacionGuarda", True, "Origen guardado")
        ' The save's output parameters hand back the stop's id and the two keys. The waybill keeps
        ' them, so later calls carry 'CP-1', and Controlador is built with the same pair.
        Servidor.ResponderSalida("UbicacionGuarda", "@ParCadIdUbicacionOut", "OR000001")
        Servidor.ResponderSalida("UbicacionGuarda", "@ParCadLlaveCartaPorte", "CP-1")
        Servidor.ResponderSalida("UbicacionGuarda", "@ParCadLlaveTraslado", "TR-1")
        ' All four tabs are open to the user, so every tab button used below shows its form.
        Servidor.Responder("AccesosCartaPorte", Tabla({"PuedeAccederPestanaOrigen", "PuedeAccederPestanaMercancias", "PuedeAccederPestanaTransporte", "PuedeAccederPestanaOperador"}, {True, True, True, True}))
        ' Cleared last so the setup's own calls never appear. Because of this, the origin test can
        ' assert a single ccp.AbcCartaPorte call.
        Servidor.LimpiarRegistro()
    End Sub

    ''' <summary>Opens the waybills' list from the main window's menu (Carta porte > Cartas Porte).</summary>
    Private Shared Function AbrirListado() As torreVio.frmAbcCartaPorte
        ' The list is reached through the menu item, as a user opens it, not by building the form
        ' directly.
        Dim Principal = torreVio.My.MyProject.Forms.MdiPrincipal
        Using A As New Avisos(DialogResult.OK)
            ' Single fails the test if the menu has no item titled "Cartas Porte" or more than
            ' one.
            Principal.MnuCartaPorte.DropDownItems.Cast(Of ToolStripItem)().Single(Function(I) I.Text = "Cartas Porte").PerformClick()
            ' Opening the list must show no message.
            Assert.Empty(A.Mensajes)
        End Using
        ' Exactly one list form must be open among the main window's MDI children.
        Return Principal.MdiChildren.OfType(Of torreVio.frmAbcCartaPorte)().Single()
    End Function

    ''' <summary>Nuevo: a blank waybill opens in the list's creation tab, on its origin.</summary>
    Private Shared Sub Nuevo(Abc As Form)
        Using A As New Avisos(DialogResult.OK)
            ' No message may appear while the blank waybill is placed.
            Ctl(Of Button)(Abc, "cmdNuevo").PerformClick()
            Assert.Empty(A.Mensajes)
        End Using
    End Sub

    ''' <summary>The waybill that Nuevo places in the list's creation tab.</summary>
    Private Shared Function Creacion(Abc As Form) As torreVio.frmPrincipalCartaPorte
        ' The waybill form is the first control of the creation tab page. A different control
        ' there ends in an InvalidCastException.
        Return CType(Ctl(Of TabPage)(Abc, "TabCreacion").Controls(0), torreVio.frmPrincipalCartaPorte)
    End Function

    ''' <summary>The tab the waybill shows in its panel.</summary>
    Private Shared Function PestanaActual(Cp As Form) As Form
        ' The active tab is the form hosted first in the waybill's pnlForma panel. A tab button
        ' replaces it, so call this again after each click.
        Return CType(Ctl(Of Panel)(Cp, "pnlForma").Controls(0), Form)
    End Function

    ''' <summary>Types an origin into the location tab: a natural person, with street and number.</summary>
    Private Shared Sub TeclearOrigen(U As Form)
        ' Natural person is chosen before the tax id is typed. Its four-letter RFC matches the
        ' natural-person pattern, and the save sends @ParBitPersonaFisica=1.
        Ctl(Of RadioButton)(U, "rbPersonaFisica").Checked = True
        Ctl(Of TextBox)(U, "txtRfc").Text = "GOML800101AB1"
        Ctl(Of TextBox)(U, "txtNombre").Text = "LUIS"
        Ctl(Of TextBox)(U, "txtApPaterno").Text = "GOMEZ"
        Ctl(Of TextBox)(U, "txtRegimenFiscal").Text = "612"
        Ctl(Of TextBox)(U, "txtCPDomicilioFiscal").Text = "64000"
        ' The hour passes REGEXP_HORA and is saved unchanged as @ParCadHoraSalidaLlegada='08:30'.
        Ctl(Of MaskedTextBox)(U, "txtHoraLlegadaSalida").Text = "08:30"
        ' The place boxes are set from the country down to the colony, each after the one above
        ' it. Every one takes "MEX", the value the CatalogoLugares answer offers at each level.
        For Each Nivel In {"cbPais", "cbEstado", "cbMunicipio", "cbLocalidad", "cbCodigoPostal", "cbColonia"}
            Ctl(Of ComboBox)(U, Nivel).SelectedValue = "MEX"
        Next
        ' No exterior-number box is ticked and "450" is typed, so the save sends
        ' @ParCadNumExt='450' and @ParBitSinNumExt=0.
        Ctl(Of CheckBox)(U, "snNoExt").Checked = False
        Ctl(Of TextBox)(U, "txtNoExt").Text = "450"
        ' The interior-number box is ticked and nothing is typed, so the save sends
        ' @ParCadNumInt='SN' with @ParBitSinNumInt=1.
        Ctl(Of CheckBox)(U, "snNoInt").Checked = True
        ' The street is typed last; the origin test blanks it to make the validator refuse the
        ' origin.
        Ctl(Of TextBox)(U, "txtCalle").Text = "JUAREZ"
    End Sub

    ''' <summary>A new waybill from the menu with its origin typed in and saved (the host hands
    ''' back the keys TR-1 / CP-1); then the tab of the given button is opened and returned.</summary>
    Private Shared Function Pestana(Boton As String) As Form
        ' The steps run in order: list, Nuevo, origin, save, then the requested tab. The tab
        ' buttons need the keys the save hands back.
        Dim Abc = AbrirListado()
        Nuevo(Abc)
        Dim Cp = Creacion(Abc)
        TeclearOrigen(PestanaActual(Cp))
        Using A As New Avisos(DialogResult.OK)
            Ctl(Of Button)(Cp, "btnGuardar").PerformClick()
            ' The log is cleared after the origin's save, so a test that reads the log sees only
            ' the calls made from the requested tab onward.
            Servidor.LimpiarRegistro()
            Ctl(Of Button)(Cp, Boton).PerformClick()
            ' The only message is the save's. Opening the tab adds none.
            Assert.Equal({"Origen guardado"}, A.Mensajes)
        End Using
        Return PestanaActual(Cp)
    End Function

    ''' <summary>A control of the form by its field's name (the forms' fields are Friend).</summary>
    Friend Shared Function Ctl(Of T As Control)(F As Form, Nombre As String) As T
        ' Looks the name up as an instance property, public or not, and casts its value to T. A
        ' name the form lacks gives Nothing from GetProperty and fails at GetValue, and a control
        ' of another type fails the cast.
        Return CType(F.GetType().GetProperty(Nombre, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).GetValue(F), T)
    End Function

    Private Shared Function Controlador() As CartaPorteController
        ' The same keys that UbicacionGuarda hands back, so a validator built here works for the
        ' waybill the forms create.
        Return New CartaPorteController("TR-1", "CP-1")
    End Function

    ''' <summary>Saves the tab with the waybill's Guardar button, as the user does.</summary>
    Private Shared Sub Guardar(Tab As Form)
        ' A tab has no Guardar button of its own. Its parent is the waybill's panel, FindForm
        ' climbs from it to the waybill form, and that form's btnGuardar is clicked. The tab must
        ' already be hosted, or Parent is Nothing.
        Ctl(Of Button)(Tab.Parent.FindForm(), "btnGuardar").PerformClick()
    End Sub

    ''' <summary>From the menu, Nuevo opens a blank waybill on its origin; an origin without street is
    ''' refused with the validator's message; the typed origin is saved (the postal code chosen beside
    ''' "CP", the stop type and the person type each kept) and the waybill takes the keys the host
    ''' hands back, so its other tabs open for it.</summary>
    <Fact>
    Public Sub UnaCartaPorteNuevaSeCreaConElOrigenTecleado()
        Dim Abc = AbrirListado()
        ' Opening the list asks for its rows exactly once.
        Assert.Single(RepartoTests.Llamadas("ccp.AbcCartaPorte"))
        Nuevo(Abc)
        Dim U = CType(PestanaActual(Creacion(Abc)), torreVio.frmUbicacion)
        TeclearOrigen(U)
        ' Finds the combo box that sits to the right of the label with the given text in the same
        ' container, with tops less than 10 pixels apart, taking the leftmost one. For "CP: *"
        ' this is the box beside that label, found by layout and not by field name.
        Dim Junto = Function(Texto As String) As ComboBox
                        Dim Etiqueta = Todos(U).OfType(Of Label)().Single(Function(L) L.Text = Texto)
                        Return Todos(U).OfType(Of ComboBox)().Where(Function(C) C.Parent Is Etiqueta.Parent AndAlso C.Left > Etiqueta.Left AndAlso Math.Abs(C.Top - Etiqueta.Top) < 10).OrderBy(Function(C) C.Left).First()
                    End Function
        Junto("CP: *").SelectedValue = "64000"
        Junto("Colonia: *").SelectedValue = "MEX"
        Ctl(Of RadioButton)(U, "rbPersonalizado").Checked = True
        ' Both radio buttons stay checked, which shows the stop type and the person type are
        ' separate groups.
        Assert.True(Ctl(Of RadioButton)(U, "rbPersonalizado").Checked AndAlso Ctl(Of RadioButton)(U, "rbPersonaFisica").Checked)
        ' The fiscal regime's description is filled in from the host's output parameter, without
        ' any typing.
        Assert.Equal("Descripción SAT", Ctl(Of TextBox)(U, "txtDescripcionRegimenFiscal").Text)
        Ctl(Of TextBox)(U, "txtCalle").Text = ""
        Using A As New Avisos(DialogResult.OK)
            Guardar(U)
            ' Only the street is missing, so the message holds the header, a line break, the one
            ' "Falta" line and a closing line break.
            Assert.Equal("Se encontraron los siguientes errores al validar: " & Environment.NewLine & "Falta INGRESE_CALLE" & Environment.NewLine, Assert.Single(A.Mensajes))
        End Using
        ' A refused origin never reaches the host.
        Assert.Empty(RepartoTests.Llamadas("ccp.UbicacionGuarda"))

        Ctl(Of TextBox)(U, "txtCalle").Text = "JUAREZ"
        Using A As New Avisos(DialogResult.OK)
            Guardar(U)
            Assert.Equal({"Origen guardado"}, A.Mensajes)
        End Using
        Dim Linea = Assert.Single(RepartoTests.Llamadas("ccp.UbicacionGuarda"))
        ' A new waybill is saved with empty keys and an empty stop id; it is the origin ("OR",
        ' EsOrigen=1).
        Assert.Contains("@ParCadLlaveGeneradaTraslado='', @ParCadLlaveGeneradaCartaPorte='', @ParCadTipoUbicacion='OR', @ParCadIdUbicacion='', @ParBitEsOrigen=1, @ParBitEsDestino=0", Linea)
        ' RegimenFiscal keeps the typed "612". ResidenciaFiscal stays at the placeholder "-01",
        ' because no box sets it for a Mexican person.
        Assert.Contains("@ParBitPersonaFisica=1, @ParBitPersonaMoral=0, @ParBitExtranjero=0, @ParCadRfc='GOML800101AB1', @ParCadNumRegIdTrib='', @ParCadNombreRazonSocial='LUIS', @ParCadApPaterno='GOMEZ', @ParCadApMaterno='', @ParCadCodigoPostalResidenciaFiscal='64000', @ParCadResidenciaFiscal='-01', @ParCadRegimenFiscal='612'", Linea)
        Assert.Contains("@ParCadHoraSalidaLlegada='08:30', @ParNumDistanciaRecorrida=1", Linea)
        ' Only the custom stop flag is set, following the rbPersonalizado choice.
        Assert.Contains("@ParBitEsCliente=0, @ParBitEsSucursal=0, @ParBitEsPersonalizado=1", Linea)
        Assert.Contains("@ParCadMunicipio='MEX'", Linea)
        ' The postal code is the "64000" chosen beside "CP: *", not the "MEX" that TeclearOrigen
        ' set first.
        Assert.Contains("@ParCadCodigoPostal='64000'", Linea)
        Assert.Contains("@ParCadCalle='JUAREZ', @ParCadNumExt='450', @ParBitSinNumExt=0, @ParCadNumInt='SN', @ParBitSinNumInt=1, @ParCadColonia='MEX'", Linea)

        'With the keys handed back, the goods tab opens for the new waybill.
        Servidor.LimpiarRegistro()
        ' The goods tab opens only because the waybill took the keys from the save's output
        ' parameters.
        Ctl(Of Button)(Creacion(Abc), "btnCarga").PerformClick()
        Assert.IsType(Of torreVio.frmMercancia)(PestanaActual(Creacion(Abc)))
        ' The tab checks its access with the waybill key 'CP-1' handed back by the save.
        Assert.Single(RepartoTests.Llamadas("ccp.AccesosCartaPorte"), "RPC ccp.AccesosCartaPorte @ParCadLlaveGeneradaCartaPorte='CP-1'")
    End Sub

    ''' <summary>PDF of a listed waybill not yet stamped (its Timbre NULL) says so.</summary>
    <Fact>
    Public Sub ElPdfDeUnaCartaPorteSinTimbrarLoAvisa()
        ' One listed waybill whose Timbre column is Nothing, registered after the setup so it
        ' replaces the empty list.
        Servidor.Responder("AbcCartaPorte", Tabla({"LlaveGeneradaCartaPorte", "LlaveGeneradaTraslado", "Sucursal", "Estatus", "FacturaRelacionada", "EstadoOrigen", "FechaSalida", "HoraSalida", "EstadoDestino", "HoraLlegada", "FechaLlegada", "Timbre", "Usuario"},
                                                  {"CP000102", "TR000102", "MTY", "CAPTURA", "FAC000102", "NUEVO LEON", "16/12/2026", "09:00", "NUEVO LEON", "11:00", "16/12/2026", Nothing, "ADMIN"}))
        Dim Abc = AbrirListado()
        Dim Grid = Ctl(Of DataGridView)(Abc, "dgvCartasPorte")
        ' Both the current cell and the row selection are set, so either one the PDF button reads
        ' points to this waybill.
        Grid.CurrentCell = Grid.Rows(0).Cells("ColLlaveGenerada")
        Grid.Rows(0).Selected = True
        Using A As New Avisos(DialogResult.OK)
            Pulsar(Abc, "CmdPdf")
            Assert.Equal({"El documento seleccionado no está timbrado"}, A.Mensajes)
        End Using
    End Sub

    ''' <summary>
    ''' An operator typed into the operator tab is saved with the waybill key. Blanking the name
    ''' then makes the validator refuse the operator and save nothing.
    ''' </summary>
    <Fact>
    Public Sub ElOperadorTecleadoSeValidaYSeGuarda()
        ' The operator's save succeeds with "Operador guardado", the one message the first save
        ' expects.
        RepartoTests.Exito("OperadorGuarda", True, "Operador guardado")
        Dim F = CType(Pestana("btnOperador"), torreVio.frmOperador)
        ' Mexican operator, so the save sends EsTransportistaNacional=1 and
        ' EsTransportistaExtranjero=0.
        Ctl(Of RadioButton)(F, "rbOperadorMexicano").Checked = True
        Ctl(Of TextBox)(F, "txtRfcOperador").Text = "PEGJ800101AB1"
        Ctl(Of TextBox)(F, "txtNombreOperador").Text = "JUAN"
        Ctl(Of TextBox)(F, "txtApPaternoOperador").Text = "PEREZ"
        ' "01;1" is the figure type the setup's TiposFigura answer offers.
        Ctl(Of ComboBox)(F, "cbTipoFiguraOperador").SelectedValue = "01;1"
        Ctl(Of TextBox)(F, "txtNumLicenciaOperador").Text = "LIC-778"
        For Each Nivel In {"cbPaisOperador", "cbEstadoOperador", "cbMunicipioOperador", "cbLocalidadOperador", "cbCP", "cbColoniaOperador"}
            Ctl(Of ComboBox)(F, Nivel).SelectedValue = "MEX"
        Next
        Ctl(Of TextBox)(F, "txtCalleOperador").Text = "HIDALGO"
        Ctl(Of TextBox)(F, "txtNoExtOperador").Text = "12"
        ' No interior number is the ticked choice, so the save sends @ParCadNumeroInterior='SN'
        ' and @ParBitSinNumeroInterior=1.
        Ctl(Of CheckBox)(F, "cbxNoIntSn").Checked = True

        Using A As New Avisos(DialogResult.OK)
            Guardar(F)
            Assert.Equal({"Operador guardado"}, A.Mensajes)
        End Using
        Dim Linea = Assert.Single(RepartoTests.Llamadas("ccp.OperadorGuarda"))
        ' The save's first parameters, in order: key, figure type, tax id, licence and nationality
        ' flags.
        Assert.StartsWith("RPC ccp.OperadorGuarda @ParCadLlaveGeneradaCartaPorte='CP-1', @ParCadTipoFigura='01;1', @ParCadRfcFiguraTransporte='PEGJ800101AB1', @ParCadNumLicencia='LIC-778', @ParBitEsTransportistaExtranjero=0, @ParBitEsTransportistaNacional=1", Linea)
        Assert.Contains("@ParCadNombre='JUAN', @ParCadApPaterno='PEREZ', @ParCadApMaterno=''", Linea)
        Assert.Contains("@ParCadCalle='HIDALGO', @ParCadNumeroExterior='12', @ParBitSinNumeroExterior=0, @ParCadNumeroInterior='SN', @ParBitSinNumeroInterior=1, @ParCadPais='MEX'", Linea)

        'An empty required field is refused with its message, and nothing is saved.
        Servidor.LimpiarRegistro()
        ' The name is blanked after a successful save, so the same filled form is checked again
        ' with one gap.
        Ctl(Of TextBox)(F, "txtNombreOperador").Text = ""
        Using A As New Avisos(DialogResult.OK)
            Guardar(F)
            ' An empty name is reported under INCORRECTO_NOMBRE. This tab's header is "Errores al
            ' validar: ", not the origin tab's longer one.
            Assert.Equal({"Errores al validar: " & Environment.NewLine & "Falta INCORRECTO_NOMBRE" & Environment.NewLine}, A.Mensajes)
        End Using
        Assert.Empty(RepartoTests.Llamadas("ccp.OperadorGuarda"))
    End Sub

    ''' <summary>A foreign operator already saved with the waybill opens as foreign, with its tax id
    ''' box the one to fill.</summary>
    <Fact>
    Public Sub ElOperadorExtranjeroGuardadoAbreComoExtranjero()
        ' The operator's load answer is registered before the tab opens. Its row marks the
        ' operator foreign (EsTransportistaExtranjero True, EsTransportistaNacional False) and
        ' carries the foreign tax id "TX-445566".
        Servidor.Responder("OperadorCarga", Tabla({"TipoFigura", "RfcFiguraTransporte", "NumLicencia", "EsTransportistaExtranjero", "EsTransportistaNacional", "NumRegIdTribTransportista", "Nombre", "ApPaterno", "ApMaterno", "ResidenciaFiscalFigura", "Calle", "NumeroExterior", "NumeroInterior", "SinNumeroInterior", "SinNumeroExterior", "Pais", "Estado", "Municipio", "Localidad", "Colonia", "CodigoPostal", "Referencia", "PartesTransporte"},
            {"01;1", "", "LIC-900", True, False, "TX-445566", "JOHN", "SMITH", "", "USA", "MAIN", "10", "", True, False, "MEX", "MEX", "MEX", "MEX", "MEX", "MEX", "", ""}))
        Dim F = CType(Pestana("btnOperador"), torreVio.frmOperador)
        Assert.True(Ctl(Of RadioButton)(F, "rbOperadorExtranjero").Checked)
        Assert.False(Ctl(Of RadioButton)(F, "rbOperadorMexicano").Checked)
        ' The foreign tax id box is enabled and holds the stored id, not just a checked radio
        ' button.
        Assert.True(Ctl(Of TextBox)(F, "txtNumRegIdTribFiscOperador").Enabled)
        Assert.Equal("TX-445566", Ctl(Of TextBox)(F, "txtNumRegIdTribFiscOperador").Text)
    End Sub

    ''' <summary>
    ''' A good typed off the catalogue, in inches, is refused while its quantity is missing and
    ''' saved once one is typed.
    ''' </summary>
    <Fact>
    Public Sub LaMercanciaTecleadaSeValidaYSeGuarda()
        ' The goods' save succeeds with "Mercancía guardada", which GuardarMercancia expects.
        RepartoTests.Exito("MercanciaGuarda", True, "Mercancía guardada")
        Dim F = CType(Pestana("btnCarga"), torreVio.frmMercancia)
        ' Nuevo opens a blank good. The form starts on "Del catálogo" and centimetres, as the
        ' catalogue test shows, so both choices are changed here.
        Ctl(Of Button)(F, "btnNuevo").PerformClick()
        Ctl(Of RadioButton)(F, "rbArticuloNoEnCatalogo").Checked = True
        Ctl(Of RadioButton)(F, "rbDimensionesPulgadas").Checked = True
        'Each pair keeps its own choice.
        Assert.True({"rbArticuloNoEnCatalogo", "rbDimensionesPulgadas", "rbPeligrosoNo", "rbImportadoNo"}.All(Function(N) Ctl(Of RadioButton)(F, N).Checked))
        ' The "|" matches REGEXP_CARACTERES_NOVALIDOS. The good is not refused for it, and the
        ' save sends 'TUBO PVC2' with the pipe removed.
        Ctl(Of TextBox)(F, "txtArticulo").Text = "TUBO PVC|2"
        Ctl(Of TextBox)(F, "txtClaveProdServ").Text = "40142000"
        Ctl(Of TextBox)(F, "txtClaveUnidad").Text = "H87"
        Ctl(Of TextBox)(F, "txtPeso").Text = "25"
        Ctl(Of TextBox)(F, "txtValor").Text = "1500"
        Assert.Equal("Descripción SAT", Ctl(Of TextBox)(F, "txtFamiliaSat").Text)

        'Without a quantity the validator refuses it.
        Using A As New Avisos(DialogResult.OK)
            Ctl(Of Button)(F, "btnGuardar").PerformClick()
            ' Here the header and the single "Falta" line share a line, followed by one line
            ' break.
            Assert.Equal({"Errores al validar: Falta INGRESE_CANTIDAD" & Environment.NewLine}, A.Mensajes)
        End Using
        ' The refused good never reaches the host.
        Assert.Empty(RepartoTests.Llamadas("ccp.MercanciaGuarda"))

        Ctl(Of TextBox)(F, "txtCantidad").Text = "10"
        Dim Linea = GuardarMercancia(F)
        ' A good off the catalogue is new (IdInterno 0) and is sent with company 'N/A', an empty
        ' article and the typed description as DescripcionInterna.
        Assert.Contains("@ParCadLlaveGeneradaCartaPorte='CP-1', @ParNumIdInterno=0, @ParBitEsArticuloInterno=0, @ParCadProdServ='40142000', @ParCadDescripcionFamiliaSat='Descripción SAT', @ParCadEmpresa='N/A', @ParCadArticulo='', @ParCadDescripcionInterna='TUBO PVC2', @ParNumCantidad=10", Linea)
        ' No dimensions were typed, so '0/0/0' is sent, with the inches flag from
        ' rbDimensionesPulgadas.
        Assert.Contains("@ParCadClaveUnidad='H87', @ParCadUnidad='Descripción SAT', @ParCadDimensiones='0/0/0', @ParBitEsPulgadas=1, @ParBitEsCentimetros=0", Linea)
        ' Weight and value are sent as numbers, without quotes.
        Assert.Contains("@ParNumPesoEnKg=25, @ParNumValorMercancia=1500", Linea)
        'After the save the panel is cleared for the next good.
        Assert.False(Ctl(Of Button)(F, "btnGuardar").Enabled)
    End Sub

    ''' <summary>A new good opens "Del catálogo"; one taken from it (the search lists the catalogue and a
    ''' double-click takes LUB-100) shows its description in the description box and is saved with it
    ''' and with the company the catalogue gives it.</summary>
    <Fact>
    Public Sub LaMercanciaDelCatalogoSeGuardaConSuDescripcion()
        RepartoTests.Exito("MercanciaGuarda", True, "Mercancía guardada")
        ' The search dialog's two filters. The second offers company "1", the company of the
        ' catalogue row below.
        Servidor.Responder("FiltrosBusquedaUsuario", Tabla({"id", "descripcion"}, {"-01", "-SELECCIONE-"}), Tabla({"id", "descripcion"}, {"-01", "-TODAS-"}, {"1", "TORRE VIO"}))
        ' One catalogue article, LUB-100 of company "1", measured in centimetres.
        Servidor.Responder("CatalogoArticulos", Tabla({"Empresa", "Articulo", "Descripcion", "ClaveProdServ", "FamiliaSat", "ClaveUnidad", "EsCentimetros", "PesoEnKg", "ReqMatPel", "RegistradoMatPel", "Valor"},
                                                     {"1", "LUB-100", "ACEITE MOTOR 15W40", "15121501", "Aceite de motor", "XBK", True, 17.5D, False, False, 1000D}))
        Dim F = CType(Pestana("btnCarga"), torreVio.frmMercancia)
        Ctl(Of Button)(F, "btnNuevo").PerformClick()
        'A new good opens "Del catálogo", in centimetres.
        Assert.True(Ctl(Of RadioButton)(F, "rbArticuloCatalogo").Checked AndAlso Ctl(Of RadioButton)(F, "rbDimensionesCentimetros").Checked)
        ' The dialog opened by btnBuscarCatalogo is driven by the routine given to Avisos: it
        ' searches, then double-clicks the Articulo cell of the first result row.
        Using A As New Avisos(DialogResult.OK, Luego(Sub(D)
                                                         Ctl(Of Button)(D, "btnBuscar").PerformClick()
                                                         DobleClic(Ctl(Of DataGridView)(D, "dgvResultados"), "Articulo", 0)
                                                     End Sub))
            Ctl(Of Button)(F, "btnBuscarCatalogo").PerformClick()
        End Using
        SinFallos()
        ' The chosen article's description fills the description box.
        Assert.Equal("ACEITE MOTOR 15W40", Ctl(Of TextBox)(F, "txtArticulo").Text)
        Ctl(Of TextBox)(F, "txtCantidad").Text = "2"
        Ctl(Of TextBox)(F, "txtPeso").Text = "18"
        Ctl(Of TextBox)(F, "txtValor").Text = "2000"
        Dim Linea = GuardarMercancia(F)
        ' A catalogue good is sent as internal (EsArticuloInterno=1), with the catalogue's
        ' product-service key.
        Assert.Contains("@ParBitEsArticuloInterno=1, @ParCadProdServ='15121501'", Linea)
        ' The company "1" and article "LUB-100" come from the catalogue row, not from the form's
        ' default 'N/A'.
        Assert.Contains("@ParCadEmpresa='1', @ParCadArticulo='LUB-100', @ParCadDescripcionInterna='ACEITE MOTOR 15W40', @ParNumCantidad=2", Linea)
    End Sub

    ''' <summary>Guardar on the goods form: the form says the good was saved, and its one save
    ''' call (ccp.MercanciaGuarda) is returned.</summary>
    Private Shared Function GuardarMercancia(F As Control) As String
        ' Guardar must show exactly "Mercancía guardada".
        Using A As New Avisos(DialogResult.OK)
            Ctl(Of Button)(F, "btnGuardar").PerformClick()
            Assert.Equal({"Mercancía guardada"}, A.Mensajes)
        End Using
        ' Exactly one save call must have been made. Its logged line is returned for the caller's
        ' Contains checks.
        Return Assert.Single(RepartoTests.Llamadas("ccp.MercanciaGuarda"))
    End Function

    ''' <summary>A good stored off the catalogue and in inches opens in Detalle with those choices and
    ''' its description open to edit, and is saved so again.</summary>
    <Fact>
    Public Sub LaMercanciaFueraDelCatalogoEnPulgadasSeAbreYSeGuardaAsi()
        RepartoTests.Exito("MercanciaGuarda", True, "Mercancía guardada")
        ' One included good, id 1022, stored off the catalogue.
        Servidor.Responder("MercanciasIncluidas", Tabla({"IdInterno", "EsArticuloInterno", "Articulo", "DescripcionInterna", "CadProdServ", "DescripcionFamiliaSat", "ClaveUnidad", "Unidad", "Cantidad", "Peso"},
                                                        {1022L, False, "", "FILTRO DE MALLA", "40142000", "Descripción SAT", "H87", "Descripción SAT", 2D, 3D}))
        ' Its detail holds dimensions "10/4/4" in inches and weight 3. The Detalle button loads
        ' this row.
        Servidor.Responder("MercanciaDetalle", Tabla({"LlaveGeneradaCartaPorte", "EsArticuloInterno", "CadProdServ", "DescripcionFamiliaSat", "IdEmpresa", "Articulo", "DescripcionInterna", "Cantidad", "ClaveUnidad", "Unidad", "Dimensiones", "EsPulgadas", "EsCentimetros", "RequiereNodoMaterialPeligroso", "MaterialPeligroso", "CveMaterialPeligroso", "Embalaje", "DescripcionEmbalaje", "PesoEnKg", "ValorMercancia", "MercanciaImportada", "FraccionArancelaria", "Pedimento"},
                                                     {"CP-1", False, "40142000", "Descripción SAT", "N/A", "", "FILTRO DE MALLA", 2D, "H87", "Descripción SAT", "10/4/4", True, False, False, False, "", "", "", 3D, 900D, False, "", ""}))
        Dim F = CType(Pestana("btnCarga"), torreVio.frmMercancia)
        Dim Grid = Ctl(Of DataGridView)(F, "dgvMercanciasMovimiento")
        ' The good's row is made current and selected before Detalle is clicked.
        Grid.CurrentCell = Grid.Rows(0).Cells("ClmArticulo")
        Grid.Rows(0).Selected = True
        Ctl(Of Button)(F, "btnDetalle").PerformClick()
        ' The stored choices are shown, not the defaults of a new good.
        Assert.True(Ctl(Of RadioButton)(F, "rbArticuloNoEnCatalogo").Checked AndAlso Ctl(Of RadioButton)(F, "rbDimensionesPulgadas").Checked)
        ' Off the catalogue, the description box is editable.
        Assert.True(Ctl(Of TextBox)(F, "txtArticulo").Enabled)
        Dim Linea = GuardarMercancia(F)
        ' The stored id 1022 is sent back, so the save names that good rather than a new one (0).
        Assert.Contains("@ParNumIdInterno=1022, @ParBitEsArticuloInterno=0, @ParCadProdServ='40142000', @ParCadDescripcionFamiliaSat='Descripción SAT', @ParCadEmpresa='N/A', @ParCadArticulo='', @ParCadDescripcionInterna='FILTRO DE MALLA'", Linea)
        ' The stored dimensions and unit choice are saved unchanged.
        Assert.Contains("@ParCadDimensiones='10/4/4', @ParBitEsPulgadas=1, @ParBitEsCentimetros=0", Linea)
    End Sub

    ''' <summary>Enter in the product-service key opens the SAT search: the description typed there is
    ''' what the search asks for, and a double-click takes the key found into the box.</summary>
    <Fact>
    Public Sub LaClaveSatSeBuscaPorLaDescripcionTecleada()
        ' The SAT search returns one row whose descripcion is the key "15121501". The double-click
        ' takes that cell into the box.
        Servidor.Responder("CatalogosSat", Tabla({"descripcion"}, {"15121501"}))
        Dim F = CType(Pestana("btnCarga"), torreVio.frmMercancia)
        Ctl(Of Button)(F, "btnNuevo").PerformClick()
        Ctl(Of RadioButton)(F, "rbArticuloNoEnCatalogo").Checked = True
        Using A As New Avisos(DialogResult.OK, Luego(Sub(D)
                                                         Ctl(Of TextBox)(D, "txtSugerencia").Text = "ACEITE"
                                                         Ctl(Of Button)(D, "btnBuscar").PerformClick()
                                                         DobleClic(Ctl(Of DataGridView)(D, "dgvResultados"), "descripcion", 0)
                                                     End Sub))
            ' OnKeyPress is protected, so it is called through reflection on the product-service
            ' box with ChrW(13), the carriage return the Enter key sends. This raises KeyPress as
            ' a real key press would.
            GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Ctl(Of TextBox)(F, "txtClaveProdServ"), {New KeyPressEventArgs(ChrW(13))})
            ' The search opens without any message.
            Assert.Empty(A.Mensajes)
        End Using
        SinFallos()
        ' The search sends the text typed in the dialog as @ParCadSugerencia.
        Assert.Equal("RPC ccp.CatalogosSat @ParNumOpcion=2, @ParCadSugerencia='ACEITE'", Assert.Single(RepartoTests.Llamadas("ccp.CatalogosSat")))
        Assert.Equal("15121501", Ctl(Of TextBox)(F, "txtClaveProdServ").Text)
    End Sub

    ''' <summary>
    ''' A vehicle typed into the transport tab, with no trailer and no dangerous goods, passes the
    ''' validator and is saved with the waybill key.
    ''' </summary>
    <Fact>
    Public Sub ElVehiculoTecleadoSeValidaYSeGuarda()
        RepartoTests.Exito("TransporteGuarda", True, "Transporte guardado")
        ' Zero dangerous goods, so the environmental insurance is not required and the blank
        ' fields pass.
        Servidor.Responder("TotalMercanciasPeligrosas", Tabla({"total"}, {0}))
        Dim F = CType(Pestana("btnTransporte"), torreVio.frmTransporte)
        Ctl(Of TextBox)(F, "txtTipoPermSCT").Text = "TPAF01"
        Ctl(Of TextBox)(F, "txtNumPermSCT").Text = "PERM123"
        Ctl(Of TextBox)(F, "txtConfigVehicular").Text = "C2"
        Ctl(Of TextBox)(F, "txtAnioModelo").Text = "2020"
        Ctl(Of TextBox)(F, "txtPlaca").Text = "ABC1234"
        Ctl(Of TextBox)(F, "txtPesoVehicular").Text = "3500"
        Ctl(Of TextBox)(F, "txtAseguradora").Text = "SEGUROS DEL NORTE"
        Ctl(Of TextBox)(F, "txtPoliza").Text = "POL-55"
        Ctl(Of TextBox)(F, "txtPrima").Text = "1200"
        Using A As New Avisos(DialogResult.OK)
            Guardar(F)
            Assert.Equal({"Transporte guardado"}, A.Mensajes)
        End Using
        Dim Linea = Assert.Single(RepartoTests.Llamadas("ccp.TransporteGuarda"))
        Assert.StartsWith("RPC ccp.TransporteGuarda @ParCadLlaveGeneradaCartaPorte='CP-1', @ParCadPermSCT='TPAF01', @ParCadNumPermisoSCT='PERM123', @ParCadConfigVehicular='C2', @ParCadPlacaVM='ABC1234', @ParCadAnioModelo='2020', @ParCadAseguraRespCivil='SEGUROS DEL NORTE', @ParCadPolizaRespCivil='POL-55'", Linea)
        ' No trailer was chosen, so Remolque1 is sent as 0.
        Assert.Contains("@ParNumPrimaSeguro=1200, @ParBitRemolque1=0", Linea)
        Assert.Contains("@ParNumPesoVehicular=3500", Linea)
        ' The tab fetches its validator parameters once, naming the TRANSPORTE tab.
        Assert.Single(RepartoTests.Llamadas("ccp.Parametros"), "RPC ccp.Parametros @ParCadPestana='TRANSPORTE'")
    End Sub

    ''' <summary>A vehicle stored with two trailers shows the second trailer's own subtype and plate,
    ''' and saves them so.</summary>
    <Fact>
    Public Sub ElSegundoRemolqueGuardadoSeMuestraYSeGuardaConSusDatos()
        RepartoTests.Exito("TransporteGuarda", True, "Transporte guardado")
        Servidor.Responder("TotalMercanciasPeligrosas", Tabla({"total"}, {0}))
        ' The loaded vehicle has two trailers, each with its own subtype and plate. No trailer
        ' owner is loaded.
        Servidor.Responder("TransporteCarga", Tabla({"PermSCT", "NumPermisoSCT", "ConfigVehicular", "PlacaVM", "AnioModelo", "AseguraRespCivil", "PolizaRespCivil", "AseguraMedioAmbiente", "PolizaMedAmbiente", "AseguraCarga", "PolizaCarga", "PrimaSeguro", "Remolque1", "SubTipoRem1", "Placa1", "Remolque2", "SubTipoRem2", "Placa2", "pesoVehicular", "LogisticaInversa"},
                                                    {"TPAF01", "PERM123", "T3S2R4", "ABC1234", "2020", "SEGUROS DEL NORTE", "POL-55", "", "", "", "", 1200D, True, "CTR004", "REM1111", True, "CTR021", "REM2222", 3500D, False}))
        Dim F = CType(Pestana("btnTransporte"), torreVio.frmTransporte)
        ' The second trailer's boxes show its own values, CTR021 and REM2222, not the first
        ' trailer's.
        Assert.Equal({"CTR021", "REM2222"}, {Ctl(Of TextBox)(F, "txtSubTipoRem2").Text, Ctl(Of TextBox)(F, "txtPlaca2").Text})
        ' Each trailer needs an owner to pass the validator, and the load answer has none, so both
        ' are typed.
        Ctl(Of TextBox)(F, "txtPropRemolque1").Text = "TORRE VIO"
        Ctl(Of TextBox)(F, "txtPropRemolque2").Text = "TORRE VIO"
        Using A As New Avisos(DialogResult.OK)
            Guardar(F)
            Assert.Equal({"Transporte guardado"}, A.Mensajes)
        End Using
        ' The second trailer is saved with its own subtype and plate.
        Assert.Contains("@ParBitRemolque2=1, @ParCadSubTipoRem2='CTR021', @ParCadPlaca2='REM2222'", Assert.Single(RepartoTests.Llamadas("ccp.TransporteGuarda")))
    End Sub

    ''' <summary>With one trailer, the trailer's plate, owner and subtype are required; with
    ''' dangerous goods on board, the environmental insurance is.</summary>
    <Fact>
    Public Sub ElValidadorDeTransportePideLosDatosDelRemolqueYDelSeguroAmbiental()
        ' The validator is taken from a controller built with the keys directly, so the rules are
        ' checked without opening any form.
        Dim Validador = Controlador().ObtenValidador("TRANSPORTE")
        ' The transport identifiers serve as the keys of the values passed to Validar.
        Dim Id As New Identificadores.Transporte
        ' One trailer with all its fields blank. The second trailer's fields are also blank, but
        ' with NoRemolques at 1 only the first is checked.
        Dim Valores As New Dictionary(Of String, String) From {
            {Id.TipoPermSCT, "TPAF01"}, {Id.NumPermSCT, "PERM123"}, {Id.ConfVehicular, "C2"}, {Id.AnioModelo, "2020"},
            {Id.Placa, "ABC1234"}, {Id.Aseguradora, "SEGUROS"}, {Id.Poliza, "POL-55"}, {Id.Prima, "1200"},
            {Id.CantidadMaterialPeligroso, "0"}, {Id.AseguradoraMedioAmbiente, ""}, {Id.PolizaMedioAmbiente, ""},
            {Id.NoRemolques, "1"}, {Id.PropRemolque1, ""}, {Id.SubtipoRemolque1, ""}, {Id.PlacaRemolque1, ""},
            {Id.PropRemolque2, ""}, {Id.SubtipoRemolque2, ""}, {Id.PlacaRemolque2, ""}, {Id.PesoVehicular, "3500"}}
        Dim Sb As New Text.StringBuilder
        ' Validar returns False and appends one message per missing field to the builder.
        Assert.False(Validador.Validar(Valores, Sb))
        ' The three messages come in the order plate, owner, subtype, each with the trailer number
        ' 1 filled into {0}. Line breaks are replaced by "|" so the whole text compares as one
        ' line.
        Assert.Equal("Falta INGRESE_PLACASREM 1|Falta INGRESE_PROPREM 1|Falta INGRESE_TIPOREM 1|", Sb.ToString().Replace(Environment.NewLine, "|"))

        ' With no trailer, the blank trailer fields stop counting.
        Valores(Id.NoRemolques) = "0"
        ' With two dangerous goods, the environmental insurer and policy become required.
        Valores(Id.CantidadMaterialPeligroso) = "2"
        ' The builder is cleared so the second call's messages are checked on their own.
        Sb.Clear()
        Assert.False(Validador.Validar(Valores, Sb))
        ' Both environmental fields are blank, yet only one INGRESE_DATOSMEDAMB message appears.
        Assert.Equal("Falta INGRESE_DATOSMEDAMB|", Sb.ToString().Replace(Environment.NewLine, "|"))
    End Sub
    'The main window is closed after each test, so the next test opens it anew.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing the MDI main window also closes the forms opened inside it, such as the list and
        ' its waybill.
        torreVio.My.MyProject.Forms.MdiPrincipal.Close()
    End Sub
End Class
