' Sets up a form for editing one record with address, contact, accounting and credit fields, plus
' a results grid. On load it applies profile-based button permissions, resets the action mode,
' fills the country, price list and payment method combos, and formats the grid. Resizing keeps
' the tab and grid heights tied to the window height. Helper routines switch whole groups of
' controls on or off, and Reset blanks the editing fields.
Imports system.Data.SqlClient

Partial Public Class frmAbcClientesIndirectos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that handlers using Handles clauses can bind to these buttons.
    ''' </summary>
    Private WithEvents BtnExporta_a_Excel As Button
    Private WithEvents btnCtaBancaria As Button

    ''' <summary>
    ''' Centres two columns and right-aligns the credit limit column, looked up by column name, then
    ''' sets a smaller grid font.
    ''' </summary>
    Private Sub FormateaGrid()
        ' If a named column is missing, the remaining steps are skipped and the error is shown
        ' with this routine's name in the title.
        On Error GoTo L0

        With Grid
            .Columns("ColFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("colPlazo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("colLimiteCredito").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular)
        End With
Exit Sub

L0:

        MsgBox(Err.Description, vbCritical, "Error ( FormateaGrid )")
    End Sub

#Disable warning BC42105 ' La función no devuelve un valor en todas las vías de acceso del código
#Disable warning BC42105 ' La función no devuelve un valor en todas las vías de acceso del código
    Private Sub frmAbcClientes_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The profile check ignores case and surrounding spaces, so " incluyente " also matches;
        ' other profiles leave the four buttons as they are.
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then NetFunciones.EvaluarAcciones(Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)

        ' The form starts with no pending action.
        AccionClientes = NetEnum.AccionFormulario.Ninguno

        btnMostrar(cmdRefrescar)
        FormateaGrid()

        pubRellenarCboCatalogos(CmbPais, "PAIS", False)
        pubRellenarCbos(CboLista, "VtasListasPrecios", "Id", "Descripcion", False, True)
        Call pubRellenarCboMetodoPago(CboMetodoPago, "")
        ' Each list is checked first because setting index 0 on an empty combo raises an error and
        ' this handler has no error trap.
        If CboVendedor1.Items.Count > 0 Then
            CboVendedor1.SelectedIndex = 0
        End If
        If CboVendedor2.Items.Count > 0 Then
            CboVendedor2.SelectedIndex = 0
        End If
        If CboEstatusConsulta.Items.Count > 0 Then
            CboEstatusConsulta.SelectedIndex = 0
        End If

        ' The permission check runs again after btnMostrar and the combo fills, so its settings on
        ' the four buttons come last.
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then NetFunciones.EvaluarAcciones(Name, cmdNuevo, cmdModificar, cmdConsultar, cmdEliminar)
    End Sub
#Enable warning BC42105 ' La función no devuelve un valor en todas las vías de acceso del código
#Enable warning BC42105 ' La función no devuelve un valor en todas las vías de acceso del código

    Private Sub frmAbcClientes_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
        ' Any failing step below is skipped silently.
        On Error Resume Next
        ' Example: a form height of 600 with a 50-high action frame gives a tab height of 510, and
        ' an 80-high query frame then leaves the grid 400 high.
        SStab.Height = Me.Height - frameAcciones.Height - 40
        Grid.Height = SStab.Height - FrameConsultas.Height - 30
        ' This runs on every resize, so the status filter is set to the first entry only when
        ' none is picked. On an empty list the error is swallowed.
        If CboEstatusConsulta.SelectedIndex < 0 Then CboEstatusConsulta.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Enables the four record actions plus refresh and report; DesActivaAcciones turns off the
    ''' same six buttons.
    ''' </summary>
    Private Sub ActivaAcciones()
        cmdNuevo.Enabled = True
        cmdModificar.Enabled = True
        cmdConsultar.Enabled = True
        cmdEliminar.Enabled = True

        cmdRefrescar.Enabled = True
        CmdReporte.Enabled = True
    End Sub
    ''' <summary>
    ''' Accept, Cancel and Exit form a separate group from the record actions.
    ''' </summary>
    Private Sub ActivaOpciones()
        cmdAceptar.Enabled = True
        cmdCancela.Enabled = True
        cmdSalir.Enabled = True
    End Sub
    Private Sub DesActivaAcciones()
        cmdNuevo.Enabled = False
        cmdModificar.Enabled = False
        cmdConsultar.Enabled = False
        cmdEliminar.Enabled = False

        CmdReporte.Enabled = False
        cmdRefrescar.Enabled = False
    End Sub
    Private Sub DesActivaOpciones()
        cmdAceptar.Enabled = False
        cmdCancela.Enabled = False
        cmdSalir.Enabled = False
    End Sub
    ''' <summary>
    ''' Also zeroes the contact action and contact counters. It has no error trap, so an empty
    ''' status or day combo raises an error to the caller.
    ''' </summary>
    Private Sub Reset()
        Dim valor As String
        AccionContactos = 0
        Contacto = 0
        valor = ""
        txtCliente.Text = valor
        cmbEstatus.SelectedIndex = 0
        txtNombre.Text = valor
        txtNombreCorto.Text = valor
        txtDireccion.Text = valor
        txtEntreCalles.Text = valor
        txtColonia.Text = valor
        txtCiudad.Text = valor
        CmbEstado.Text = valor
        CmbPais.Text = valor
        txtCodigoPostal.Text = valor
        TxtRfc.Text = valor
        txtTelefono1.Text = valor
        TxtTelefono2.Text = valor
        TxtEmail.Text = valor
        TxtInternet.Text = valor
        txtFax.Text = valor
        CboVendedor1.Text = valor
        CboVendedor2.Text = valor
        TxtCuentaContable1.Text = valor
        TxtCuentaContable2.Text = valor
        ' The price list falls back to blank text only when it has no items.
        If Me.CboLista.Items.Count > 0 Then
            Me.CboLista.SelectedIndex = 0
        Else
            CboLista.Text = valor
        End If
        txtLimite.Text = valor
        ' The integer is converted to the text "0", so the term shows zero rather than blank.
        TxtPlazo.Text = 0
        CboDiaRevision.SelectedIndex = 0
        CboDiaPago.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Neither the key field nor the status combo is enabled here, so both keep whatever state
    ''' DesActivaControles left them in.
    ''' </summary>
    Private Sub ActivaControles()
        txtNombre.Enabled = True
        txtNombreCorto.Enabled = True
        txtDireccion.Enabled = True
        txtEntreCalles.Enabled = True
        txtColonia.Enabled = True
        txtCiudad.Enabled = True
        CmbPais.Enabled = True
        CmbEstado.Enabled = True
        txtCodigoPostal.Enabled = True
        TxtRfc.Enabled = True
        txtTelefono1.Enabled = True
        TxtTelefono2.Enabled = True
        TxtEmail.Enabled = True
        TxtInternet.Enabled = True
        txtFax.Enabled = True
        TxtCuentaContable1.Enabled = True
        TxtCuentaContable2.Enabled = True
        CboMetodoPago.Enabled = True

        ' The vendor combos stay disabled even while editing.
        CboVendedor1.Enabled = False
        CboVendedor2.Enabled = False

        TxtPlazo.Enabled = True
        txtLimite.Enabled = True
        CboLista.Enabled = True
        CboDiaRevision.Enabled = True
        CboDiaPago.Enabled = True
        CboDiaConsulta.Enabled = True
        hr_ini.Enabled = True
        hc_ini.Enabled = True
        hr_fin.Enabled = True
        hc_fin.Enabled = True
    End Sub
    ''' <summary>
    ''' The price list, limit and term fields are not touched here; they are switched only by the
    ''' credit routines below.
    ''' </summary>
    Private Sub DesActivaControles()
        txtCliente.Enabled = False
        cmbEstatus.Enabled = False
        txtNombre.Enabled = False
        txtNombreCorto.Enabled = False
        txtDireccion.Enabled = False
        txtEntreCalles.Enabled = False
        txtColonia.Enabled = False
        txtCiudad.Enabled = False
        CmbPais.Enabled = False
        CmbEstado.Enabled = False
        txtCodigoPostal.Enabled = False
        TxtRfc.Enabled = False
        txtTelefono1.Enabled = False
        TxtTelefono2.Enabled = False
        TxtEmail.Enabled = False
        TxtInternet.Enabled = False
        txtFax.Enabled = False
        TxtCuentaContable1.Enabled = False
        TxtCuentaContable2.Enabled = False
        CboMetodoPago.Enabled = False

        CboVendedor1.Enabled = False
        CboVendedor2.Enabled = False

        CboDiaRevision.Enabled = False
        CboDiaPago.Enabled = False
        CboDiaConsulta.Enabled = False
        hr_ini.Enabled = False
        hc_ini.Enabled = False
        hr_fin.Enabled = False
        hc_fin.Enabled = False
    End Sub
    ''' <summary>
    ''' Public, so the three credit fields can be toggled apart from the other editing controls.
    ''' </summary>
    Public Sub ActivaAccionesCreditos()
        CboLista.Enabled = True
        txtLimite.Enabled = True
        TxtPlazo.Enabled = True
    End Sub
    Public Sub DesactivaAccionesCreditos()
        CboLista.Enabled = False
        txtLimite.Enabled = False
        TxtPlazo.Enabled = False
    End Sub
    ''' <summary>
    ''' Options 1 and 2 both enable the editing controls, 3 disables them, and any other value
    ''' changes nothing.
    ''' </summary>
    Private Sub Activar(ByVal Opcion As Integer)

        Select Case Opcion
            Case 1
                ActivaControles()
            Case 2
                ActivaControles()
            Case 3
                DesActivaControles()
        End Select
    End Sub

End Class
