' Clears, enables and disables the client maintenance fields, loads one client into them, and runs
' the client search that fills Grid. Activar sends options 1 and 2 to ActivaControles and option 3
' to DesActivaControles. TraerDatosCliente reads a single client by id, copies its columns into
' the controls and then reloads the branch list through RellenaGrid_Rel_Cli_Suc. RellenaGrid gets
' its SQL text from EstableceSql and binds parameters from the same filter controls that
' EstableceSql reads, so the two must change together. Both data methods use On Error handlers
' that close the reader and show the error text.
Imports System.Data.SqlClient
Imports System.Windows.Forms

Partial Public Class frmAbcClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the entry fields to blank defaults. Setting SelectedIndex to 0 throws on an empty
    ''' ComboBox, so cmbEstatus, CboDiaRevision and CboDiaPago must already hold items when this
    ''' runs.
    ''' </summary>
    Private Sub Reset()
        AccionContactos = 0
        Contacto = 0
        txtCliente.Text = ""
        cmbEstatus.SelectedIndex = 0
        txtNombre.Text = ""
        txtDireccion.Text = ""
        txtEntreCalles.Text = ""
        CmbColonia.Text = ""
        CmbCiudad.Text = ""
        CmbEstado.Text = ""
        txtCodigoPostal.Text = ""

        txtDireccion.Text = ""
        txtEntreCalles.Text = ""
        CmbColonia.Text = ""
        CmbCiudad.Text = ""
        CmbEstado.Text = ""
        txtCodigoPostal.Text = ""

        TxtRfc.Text = ""
        TxtCuentaContable1.Text = ""
        TxtCuentaContable2.Text = ""
        ' CboLista is the only combo here that is checked for items first; if it is empty, its
        ' text is blanked instead.
        If CboLista.Items.Count > 0 Then
            CboLista.SelectedIndex = 0
        Else
            CboLista.Text = ""
        End If

        ' FormatCurrency shows zero in the current culture's currency format with two decimals,
        ' the same format TraerDatosCliente uses for the limit.
        txtLimite.Text = FormatCurrency("0", 2)
        ' The integer 0 is converted implicitly to the text "0".
        TxtPlazo.Text = 0
        CboDiaRevision.SelectedIndex = 0
        CboDiaPago.SelectedIndex = 0
        ResetDomicilioEntrega()
    End Sub

    ''' <summary>
    ''' Opens the fields for editing. Unlike DesActivaControles, it never touches txtCliente,
    ''' cmbEstatus, CmbCiudad or CmbEstado, so those keep whatever Enabled state they already had.
    ''' </summary>
    Private Sub ActivaControles()
#Region "CUENTAS"
        Cbo_RegimenFiscal.Enabled = True
        txtNombre.Enabled = True
        txtDireccion.Enabled = True
        txtEntreCalles.Enabled = True
        CmbColonia.Enabled = True
        CmbPais.Enabled = True
        txtCodigoPostal.Enabled = True
        txtNumExterior.Enabled = True
        txtNumInterior.Enabled = True

        'Domicilio de Sucursal
        cmbsucursal.Enabled = True
        txtDireccionS.Enabled = True
        txtEntreCallesS.Enabled = True
        CmbColoniaS.Enabled = True
        CmbPaisS.Enabled = True
        txtCodigoPostalS.Enabled = True
        txtNumExteriorS.Enabled = True
        txtNumInteriorS.Enabled = True


        ' The add and remove branch buttons appear only when NetVariables.AccionClientes is
        ' exactly 2, and are hidden for every other value.
        If Not NetVariables.AccionClientes = 2 Then
            btnAgregarSucursal.Visible = False
            btnEliminarsucursal.Visible = False
        Else
            btnAgregarSucursal.Visible = True
            btnEliminarsucursal.Visible = True
        End If

        TxtRfc.Enabled = True
        chk_UsaIvaFrontera.Enabled = True
        TxtCuentaContable1.Enabled = True
        TxtCuentaContable2.Enabled = True
        CboMetodoPago.Enabled = True
        cboUsoCFDI.Enabled = True

#End Region
#Region "Condiciones de Pago"
        ' Term, limit and price list open only when AccionClientes is 5. ActivaAccionesCreditos and
        ' DesactivaAccionesCreditos toggle the same three controls on their own.
        If AccionClientes = 5 Then
            TxtPlazo.Enabled = True
            txtLimite.Enabled = True
            CboLista.Enabled = True
        Else
            TxtPlazo.Enabled = False
            txtLimite.Enabled = False
            CboLista.Enabled = False
        End If

        ' Unlike the term, limit and price list, the review and payment days, hours, segment and
        ' channel open for every action value.
        CboDiaRevision.Enabled = True
        CboDiaPago.Enabled = True
        CboDiaConsulta.Enabled = True

        hr_ini.Enabled = True
        hc_ini.Enabled = True

        hr_fin.Enabled = True
        hc_fin.Enabled = True

        cmb_Segmento.Enabled = True
        cmb_Canal.Enabled = True

#End Region
    End Sub

    ''' <summary>
    ''' Locks the form for viewing. It also hides the branch buttons, but it leaves TxtPlazo,
    ''' txtLimite and CboLista alone; DesactivaAccionesCreditos locks those three.
    ''' </summary>
    Private Sub DesActivaControles()
        txtCliente.Enabled = False
        cmbEstatus.Enabled = False

#Region "CUENTAS"
        txtNombre.Enabled = False
        Cbo_RegimenFiscal.Enabled = False
        txtDireccion.Enabled = False
        txtEntreCalles.Enabled = False
        CmbColonia.Enabled = False
        CmbCiudad.Enabled = False
        CmbPais.Enabled = False
        CmbEstado.Enabled = False
        txtCodigoPostal.Enabled = False
        TxtRfc.Enabled = False
        txtNumExterior.Enabled = False
        txtNumInterior.Enabled = False

        'Domicilio de Sucursal
        cmbsucursal.Enabled = False
        txtDireccionS.Enabled = False
        txtEntreCallesS.Enabled = False
        CmbColoniaS.Enabled = False
        CmbPaisS.Enabled = False
        txtCodigoPostalS.Enabled = False
        txtNumExteriorS.Enabled = False
        txtNumInteriorS.Enabled = False
        btnAgregarSucursal.Visible = False
        btnEliminarsucursal.Visible = False

        chk_UsaIvaFrontera.Enabled = False
        TxtCuentaContable1.Enabled = False
        TxtCuentaContable2.Enabled = False
        CboMetodoPago.Enabled = False
        cboUsoCFDI.Enabled = False

#End Region
#Region "Condiciones de Pago"

        CboDiaRevision.Enabled = False
        CboDiaPago.Enabled = False
        CboDiaConsulta.Enabled = False

        hr_ini.Enabled = False
        hc_ini.Enabled = False

        hr_fin.Enabled = False
        hc_fin.Enabled = False

        cmb_Segmento.Enabled = False
        cmb_Canal.Enabled = False


#End Region
    End Sub

    ''' <summary>
    ''' Opens the term, limit and price list whatever AccionClientes holds, which overrides the
    ''' state ActivaControles gave them.
    ''' </summary>
    Sub ActivaAccionesCreditos()
        CboLista.Enabled = True
        txtLimite.Enabled = True
        TxtPlazo.Enabled = True
    End Sub

    Sub DesactivaAccionesCreditos()
        CboLista.Enabled = False
        txtLimite.Enabled = False
        TxtPlazo.Enabled = False
    End Sub

    ''' <summary>
    ''' Only 1, 2 and 3 are handled; any other option, such as 4, leaves every control as it was.
    ''' </summary>
    Private Sub Activar(ByVal Opcion As Integer)
        Select Case Opcion
            Case 1, 2
                ActivaControles()
            Case 3
                DesActivaControles()
        End Select
    End Sub

    ''' <summary>
    ''' Turns a stored hour into a TimeSpan. Nothing, DBNull or unparsable text give TimeSpan.Zero;
    ''' for example "08:30" gives 8 h 30 min, and "abc" gives zero, which shows as midnight.
    ''' </summary>
    Private Function HoraToTimeSpan(ByVal valor As Object) As TimeSpan
        Dim ts As TimeSpan
        If valor Is Nothing OrElse IsDBNull(valor) OrElse Not TimeSpan.TryParse(Trim(valor), ts) Then
            Return TimeSpan.Zero
        Else
            Return ts
        End If
    End Function

    ''' <summary>
    ''' Returns True when at least one row matches the id. If an error occurs, the return value
    ''' stays False, and the caption and branch grid are not refreshed.
    ''' </summary>
    Public Function TraerDatosCliente(Cliente As String) As Boolean

        ' Any runtime error below, including a failed connection or a cast of a DBNull, jumps to
        ' Errtrae.
        On Error GoTo Errtrae

        Dim Sql As String
        ' Most nullable columns are coalesced here because the loop passes them straight to Trim,
        ' and converting DBNull to a string throws. The columns left bare are read with a "" &
        ' prefix or assigned to SelectedValue.
        Sql = " Select "
        Sql = Sql & " C.id_cliente, coalesce(iva_Frontera,0) as  iva_Frontera, "
        Sql = Sql & " COALESCE(C.cliente,'')cliente,      "
        Sql = Sql & " COALESCE(C.tipo,'')tipo,         "
        Sql = Sql & " COALESCE(C.estatus,'')estatus,      "
        Sql = Sql & " COALESCE(C.nombre,'')nombre,       "
        Sql = Sql & " COALESCE(C.nomcorto,'')nomcorto,     "
        Sql = Sql & " COALESCE(C.direccion,'')direccion,    "
        Sql = Sql & " COALESCE(C.entrecalles,'')entrecalles,  "
        Sql = Sql & " COALESCE(C.colonia,'')colonia,      "
        Sql = Sql & " COALESCE(C.ciudad,'')ciudad,       "
        Sql = Sql & " COALESCE(C.edo,'')edo,          "
        Sql = Sql & " COALESCE(C.pais,'')pais,         "
        Sql = Sql & " COALESCE(C.c_pais,'')c_pais,         "
        Sql = Sql & "COALESCE( C.cpostal,'')cpostal,      "
        Sql = Sql & " COALESCE(C.rfc,'')rfc,    Coalesce(C.Clabenombre,'') as Clabe,      "
        ' A null regime is returned as the literal 'XXX', which is then assigned to
        ' Cbo_RegimenFiscal.SelectedValue.
        Sql = Sql & " COALESCE(c.c_RegimenFiscal,'XXX') c_RegimenFiscal,      "

        Sql = Sql & " COALESCE(C.telefono,'')telefono,     "
        Sql = Sql & " COALESCE(C.telefono2,'')telefono2,    "
        Sql = Sql & " COALESCE(C.email,'')email,        "
        Sql = Sql & " COALESCE(C.internet,'')internet,     "
        Sql = Sql & " COALESCE(C.fax,'')fax,          "
        Sql = Sql & " coalesce(C.contacto,'')as contacto,     "
        Sql = Sql & " COALESCE(C.ctactb1,'')ctactb1,      "
        Sql = Sql & " COALESCE(C.ctactb2,'')ctactb2,      "
        Sql = Sql & " COALESCE(C.fum,'1990/01/01 00:00:00.000')fum,          "
        Sql = Sql & " COALESCE(C.id_usuario,'')id_usuario,   "
        ' The price list name is looked up for the current company only; when no list matches, it
        ' comes back as an empty string.
        Sql = Sql & " COALESCE(C.id_precio,0)id_precio, Coalesce((Select Descripcion from VtasListasPrecios P where P.Id_Empresa=@Empresa "
        Sql = Sql & " and P.id =C.Id_precio ),'') As NombrePrecio   ,   "
        Sql = Sql & " Coalesce(C.diarevision,'') as diarevision,C.c_FormaPago,C.c_MetodoPago,C.NumCtaPago, "
        Sql = Sql & " Coalesce(C.diapago,'') as diapago,Coalesce(C.diaconsulta,'') as DiaConsulta, coalesce( C.plazo ,0) AS plazo ,   "
        Sql = Sql & " coalesce(C.limitecredito,0) as limitecredito, "
        Sql = Sql & " C.Segmento, C.Canal, C.NoExterior, "
        Sql = Sql & " COALESCE(C.NoInterior,'') NoInterior, "
        Sql = Sql & " COALESCE(C.NumRegIdTrib,'') NumRegIdTrib, "
        Sql = Sql & " COALESCE(C.c_UsoCfdi,'') c_UsoCfdi, "

        ' Missing hours come back as '00:00', which HoraToTimeSpan turns into TimeSpan.Zero.
        Sql = Sql & " COALESCE(C.hr_revision_ini,'00:00') hr_revision_ini, "
        Sql = Sql & " COALESCE(C.hr_revision_fin,'00:00') hr_revision_fin, "
        Sql = Sql & " COALESCE(C.hr_pago_ini,'00:00') hr_pago_ini, "
        Sql = Sql & " COALESCE(C.hr_pago_fin,'00:00') hr_pago_fin "
        Sql = Sql & " From Clientes C "
        Sql = Sql & " Where C.id_Cliente = @Cliente"

        Dim Cmd As SqlCommand = New SqlCommand(Sql, Glb_cnnServer())
        ' Concatenating with "" sends the company id as a string.
        Cmd.Parameters.AddWithValue("@Empresa", "" & Glb_Id_Empresa)
        ' A Nothing id is sent as an empty string, so the parameter always carries a value.
        Cmd.Parameters.AddWithValue("@Cliente", If(Cliente, ""))
        Dim Rec As SqlDataReader = Cmd.ExecuteReader()

        Dim Respuesta As Boolean = False
        Dim Cuantos As Integer = 0
        ' Each row overwrites the same controls, so if several rows match, the last one's values
        ' remain while Cuantos counts them all.
        If Rec.HasRows = True Then
            Do While Rec.Read
                Cuantos = Cuantos + 1
                txtCliente.Text = Trim(Rec!Id_Cliente)
                cmbEstatus.Text = Trim(Rec!Estatus)
                txtNombre.Text = Trim(Rec!Nombre)
                txtDireccion.Text = Trim(Rec!Direccion)
                txtEntreCalles.Text = Trim(Rec!EntreCalles)
                CmbColonia.Text = Trim(Rec!Colonia)
                CmbCiudad.Text = Trim(Rec!Ciudad)
                CmbPais.SelectedValue = Trim(Rec!C_Pais)
                CmbEstado.Text = Trim(Rec!Edo)
                txtCodigoPostal.Text = Trim(Rec!CPostal)
                TxtRfc.Text = Trim(Rec!Rfc)
                ' iva_Frontera is coalesced to 0 in the query, so this comparison never meets
                ' DBNull.
                If Rec!iva_Frontera = 1 Then
                    chk_UsaIvaFrontera.Checked = True
                Else
                    chk_UsaIvaFrontera.Checked = False
                End If
                ' Val yields 0 for non-numeric text.
                TxtPlazo.Text = Val(Rec!plazo)
                txtLimite.Text = FormatCurrency(Val(Rec!limitecredito), 2)
                ' The list id is selected first, then the text is overwritten with the name from
                ' the query, so the name still shows when the id is not among the combo's items.
                CboLista.SelectedValue = IIf(IsDBNull(Rec!id_precio), 0, Rec!id_precio)
                CboLista.Text = Rec!NombrePrecio
                TxtCuentaContable1.Text = Trim(Rec!ctactb1)
                TxtCuentaContable2.Text = Trim(Rec!ctactb2)
                ' IIf evaluates both arms before choosing, so Trim runs even on DBNull. These
                ' three reads depend on the COALESCE in the query, not on the IsDBNull test.
                CboDiaRevision.Text = IIf(IsDBNull(Rec!diarevision), "", Trim(Rec!diarevision))
                CboDiaPago.Text = IIf(IsDBNull(Rec!diapago), "", Trim(Rec!diapago))
                CboDiaConsulta.Text = IIf(IsDBNull(Rec!diaconsulta), "", Trim(Rec!diaconsulta))

                CboMetodoPago.SelectedValue = Rec!c_MetodoPago
                cboFormaPago.SelectedValue = Rec!c_FormaPago
                txtCtaBancaria.Text = "" & Rec!NumCtaPago
                CmbPais.SelectedValue = Rec!c_Pais
                txtNumExterior.Text = "" & Rec!NoExterior
                txtNumInterior.Text = Trim(Rec!NoInterior)
                txtNumRegIdTrib.Text = Trim(Rec!NumRegIdTrib)
                ' Clearing the selection first means an empty code leaves nothing selected, rather
                ' than the previous client's value.
                cboUsoCFDI.SelectedIndex = -1
                If Len(Trim(Rec!c_UsoCfdi)) > 0 Then
                    cboUsoCFDI.SelectedValue = Trim(Rec!c_UsoCfdi)
                End If

                ' Each picker gets today's date plus the stored time; for example, "09:15" becomes
                ' today at 09:15.
                hr_ini.Value = Date.Today.Add(HoraToTimeSpan(Rec!hr_revision_ini))
                hr_fin.Value = Date.Today.Add(HoraToTimeSpan(Rec!hr_revision_fin))

                hc_ini.Value = Date.Today.Add(HoraToTimeSpan(Rec!hr_pago_ini))
                hc_fin.Value = Date.Today.Add(HoraToTimeSpan(Rec!hr_pago_fin))

                Cbo_RegimenFiscal.SelectedValue = Rec!c_RegimenFiscal
                ' Segmento and Canal are not coalesced, so "" & turns DBNull into "". If either
                ' one is 'SIN ASIGNAR', both combos are cleared.
                If "" & Rec!Segmento = "SIN ASIGNAR" Or "" & Rec!Canal = "SIN ASIGNAR" Then
                    cmb_Segmento.SelectedIndex = -1
                    cmb_Canal.SelectedIndex = -1
                Else
                    cmb_Segmento.Text = "" & Rec!Segmento
                    cmb_Canal.Text = "" & Rec!Canal
                End If

                Respuesta = True
            Loop
        End If

        Rec.Close()
        Rec = Nothing

        ' txtCliente is only set inside the loop, so when no row matches, the branch grid is
        ' reloaded for whatever id the box already held.
        RellenaGrid_Rel_Cli_Suc(txtCliente.Text)

        Me.Text = My.Application.Info.ProductName & " (" & Cuantos & ") Cliente Encontrado "
        TraerDatosCliente = Respuesta
        Exit Function

' Rec is still Nothing if the error happened before ExecuteReader, hence the check before Close.
Errtrae:
        If Rec IsNot Nothing AndAlso Not Rec.IsClosed Then Rec.Close()
        Rec = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (TraerDatosCliente)")
    End Function

    Private Function EstableceSql() As String
        Dim L_Sql As String
        L_Sql = " Select "
        ' TOP is used only when the box has text and the check is on. CLng(Val(...)) keeps the
        ' leading number: "50" gives Top 50, "12.7" gives Top 13, and "abc" gives Top 0, which
        ' returns no rows.
        If Len(Trim(cboNRegistros.Text)) > 0 And chkTopRegs.Checked = True Then
            L_Sql = L_Sql & "  Top " & CLng(Val(cboNRegistros.Text))
        End If
        L_Sql = L_Sql & "  C.id_Cliente,"
        L_Sql = L_Sql & " C.Nombre,           "
        L_Sql = L_Sql & " C.Tipo,             "
        L_Sql = L_Sql & " Coalesce("
        ' Each branch id is prefixed with a comma and joined through FOR XML PATH(''), and STUFF
        ' then drops the first comma. For example, S01 and S02 give ",S01,S02", which becomes
        ' "S01,S02". No branches give NULL, which COALESCE turns into ''.
        L_Sql = L_Sql & " stuff(("
        L_Sql = L_Sql & " Select ',' + rtrim(R.Id_Sucursal) "
        L_Sql = L_Sql & " From CLI_Rel_Suc_Ven_Cli R "
        L_Sql = L_Sql & " Where R.id_empresa =@Empresa  AND  "
        L_Sql = L_Sql & " R.Id_Cliente = C.Id_Cliente "
        L_Sql = L_Sql & " For Xml PATH('') "
        L_Sql = L_Sql & " 						), 1, 1, ''),'') as Sucursal ,"

        L_Sql = L_Sql & " Coalesce("
        L_Sql = L_Sql & " stuff(("
        ' Builds the same comma list for vendor ids, except that these are not right-trimmed.
        L_Sql = L_Sql & " Select ',' + R.Id_Vendedor "
        L_Sql = L_Sql & " From CLI_Rel_Suc_Ven_Cli R "
        L_Sql = L_Sql & " Where R.id_empresa = @Empresa AND  "
        L_Sql = L_Sql & " R.Id_Cliente = C.Id_Cliente "
        L_Sql = L_Sql & " For Xml PATH('') "
        L_Sql = L_Sql & " 						), 1, 1, ''),'') as Vendedor ,"


        L_Sql = L_Sql & " C.Estatus,C.Fecha_Alta,         "
        L_Sql = L_Sql & " C.Direccion , C.entrecalles ,C.colonia,"
        L_Sql = L_Sql & "  C.Cpostal , C.Ciudad ,C.Edo ,C.pais ,"
        L_Sql = L_Sql & " C.Rfc,              "
        L_Sql = L_Sql & " Coalesce((select Descripcion  from sat.c_RegimenFiscal r where r.c_RegimenFiscal = c.c_RegimenFiscal),'') RegimenFiscal,      "
        L_Sql = L_Sql & " Coalesce (C.limitecredito,0) As LimiteCredito,"
        L_Sql = L_Sql & " Coalesce (C.plazo,0) As Plazo , "
        L_Sql = L_Sql & " C.fum,              "
        L_Sql = L_Sql & " C.id_usuario        "
        L_Sql = L_Sql & " From Clientes  C   "
        ' The base filter always excludes id '999999', status 'Eliminado' and any type other than
        ' 'CLIENTE'.
        L_Sql = L_Sql & " Where C.Id_Cliente <> '999999' And C.Estatus <>'Eliminado' And C.Tipo='CLIENTE' "


        If Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" And Trim(CboEstatusConsulta.Text) <> "" Then
            L_Sql = L_Sql & " And C.Estatus =@Estatus "
        End If
        'Cliente
        If Trim(TxtClienteConsulta.Text) <> "" Then
            L_Sql = L_Sql & " And C.id_cliente =@Cliente "
        End If
        '07/Oct/2016

        If chk_F_UsanIvaFrontera.Checked = True Then
            L_Sql = L_Sql & " And C.Iva_Frontera =1 "
        End If

        ' Counts distinct branches per client within the company. Mono keeps clients with exactly
        ' one branch and multi keeps those with more than one, so checking both returns nothing.
        If chk_MonoSucursal.Checked = True Then
            L_Sql = L_Sql & " And C.id_cliente  in ( "
            L_Sql = L_Sql & " Select id_cliente From ( "
            L_Sql = L_Sql & " Select id_cliente,count(DISTINCT(Id_Sucursal)) As NumSuc "
            L_Sql = L_Sql & " From CLI_Rel_Suc_Ven_Cli  R "
            L_Sql = L_Sql & " Where R.Id_Empresa = @Empresa"
            L_Sql = L_Sql & " Group by Id_Empresa,id_cliente "
            L_Sql = L_Sql & " ) RS "
            L_Sql = L_Sql & " WHERE RS.NumSuc = 1 "
            L_Sql = L_Sql & " ) "
        End If

        If chk_MultiSucursal.Checked = True Then
            L_Sql = L_Sql & " And C.id_cliente  in ( "
            L_Sql = L_Sql & " Select id_cliente From ( "
            L_Sql = L_Sql & " Select id_cliente,count(DISTINCT(Id_Sucursal)) As NumSuc "
            L_Sql = L_Sql & " From CLI_Rel_Suc_Ven_Cli  R "
            L_Sql = L_Sql & " Where R.Id_Empresa = @Empresa"
            L_Sql = L_Sql & " Group by Id_Empresa,id_cliente "
            L_Sql = L_Sql & " ) RS "
            L_Sql = L_Sql & " WHERE RS.NumSuc > 1 "
            L_Sql = L_Sql & " ) "
        End If

        ' This is ANDed with any status chosen in CboEstatusConsulta, so choosing another status
        ' together with this box returns zero rows.
        If chkSuspendidos.Checked = True Then
            L_Sql = L_Sql & " And C.Estatus='SUSPENDIDO' "
        End If
        '09/Dic/2016
        If chk_SinSucConMovtos.Checked = True Then
            L_Sql = L_Sql & " And C.id_cliente  in ( "
            L_Sql = L_Sql & " Select id_cliente "
            L_Sql = L_Sql & " From CLI_Rel_Suc_Ven_Cli  R "
            L_Sql = L_Sql & " Where R.Id_Empresa = @Empresa"
            L_Sql = L_Sql & " Group by id_cliente "
            L_Sql = L_Sql & " ) and C.Id_Cliente in (Select Id_Cliente From Cli_Edocta Where Id_Empresa=@Empresa Group by Id_Cliente)"
        End If
        'Filtro por nombre
        If Trim(TxtFiltroNombre.Text) <> "" Then
            L_Sql = L_Sql & " And (C.Nombre Like '%' + @Filtro + '%'"
            L_Sql = L_Sql & " Or C.Rfc Like '%' + @Filtro + '%')"
        End If
        ' Drops every client that has any relation with a vendor other than 'V000'. Clients whose
        ' only vendor is 'V000', or who have no relations, remain.
        If chkSinVendedor.Checked = True Then
            L_Sql = L_Sql & " and C.id_Cliente not in (Select id_cliente from CLI_Rel_Suc_Ven_Cli R where R.id_empresa=@Empresa and R.Id_Vendedor<>'V000')"
        End If
        'Sucursal
        If chk_SinSucursal.Checked Then
            L_Sql = L_Sql & " and C.id_Cliente not in (Select id_cliente from CLI_Rel_Suc_Ven_Cli R where R.id_empresa=@Empresa)"
        ElseIf Trim(UCase(CboSucursalConsulta.Text)) <> "TODOS" And Trim(UCase(CboSucursalConsulta.Text)) <> "TODAS" And Len(Trim(CboSucursalConsulta.Text)) > 0 Then
            L_Sql = L_Sql & " and C.id_Cliente in (Select id_cliente from CLI_Rel_Suc_Ven_Cli R where R.id_empresa=@Empresa"
            L_Sql = L_Sql & " and R.id_Sucursal =@Sucursal)"
        End If

        L_Sql = L_Sql & " Order By C.id_Cliente Asc "

        EstableceSql = L_Sql
    End Function

    ''' <summary>
    ''' Runs the search and replaces Grid's contents with one row per client, colouring rows by
    ''' status and showing the count in the caption.
    ''' </summary>
    Public Sub RellenaGrid()

        On Error GoTo Fin
        Dim Sql As String

        Sql = EstableceSql()

        Dim Cmd As SqlCommand = New SqlCommand(Sql, Glb_cnnServer())
        ' All five parameters are always added, even those the SQL does not reference. A new
        ' placeholder in EstableceSql needs its parameter added here.
        Cmd.Parameters.AddWithValue("@Empresa", "" & Glb_Id_Empresa)
        Cmd.Parameters.AddWithValue("@Estatus", Trim(CboEstatusConsulta.Text))
        Cmd.Parameters.AddWithValue("@Cliente", Trim(TxtClienteConsulta.Text))
        Cmd.Parameters.AddWithValue("@Filtro", Trim(TxtFiltroNombre.Text))
        Cmd.Parameters.AddWithValue("@Sucursal", Trim(CboSucursalConsulta.Text))
        Dim Rec As SqlDataReader = Cmd.ExecuteReader()
        Dim Fila As Integer = 0

        ' The wait cursor is set after the query has already run, so it covers only the grid fill.
        Cursor = Cursors.WaitCursor
        ' Clearing first makes each search replace the previous results instead of appending to
        ' them.
        Grid.Rows.Clear()

        If Rec.HasRows = True Then
            Do While Rec.Read

                ' The values are positional and must follow Grid's column order, with the literal
                ' texts "Contactos" and "Cuentas" in the tenth and eleventh cells. Columns not
                ' coalesced in the SQL use "" & to absorb DBNull.
                Grid.Rows.Add(Trim(Rec!Sucursal), Trim(Rec!Id_Cliente), Trim("" & Rec!Nombre), Trim(Rec!Tipo), Trim("" & Rec!RFC), Trim(Rec!Estatus), Trim(Rec!Vendedor), Pub_Muestra_Fecha(Rec!Fecha_alta, 0),
                               Trim(Rec!RegimenFiscal), "Contactos", "Cuentas", Trim("" & Rec!Direccion), Trim("" & Rec!EntreCalles), Trim("" & Rec!Colonia), Trim("" & Rec!Ciudad), Trim("" & Rec!Edo), Trim("" & Rec!Pais),
                               Trim("" & Rec!CPostal), FormatCurrency(Rec!limitecredito, 2), Val(Rec!Plazo), Format(Rec!Fum, "dd/MM/yyyy HH:mm:ss"), Trim("" & Rec!Id_Usuario))

                ' Rows.Count - 1 is the row just added only while Grid has no new-row placeholder
                ' at the end. Cancelled clients show light pink, and suspended ones red with
                ' yellow text.
                Select Case Trim(Rec!Estatus)
                    Case "CANCELADO"
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightPink
                    Case "SUSPENDIDO"
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Red
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Yellow
                End Select

                Fila = Fila + 1
            Loop
        End If

        ' Fila counts the rows read, and the caption shows it as the number of clients found.
        Me.Text = My.Application.Info.ProductName & " (" & Fila & ") Clientes Encontrados "

        Rec.Close()
        Rec = Nothing

        Cursor = Cursors.Default

        Exit Sub
' Rows added before the error stay in Grid; the handler only closes the reader, restores the
' cursor and shows the message.
Fin:
        If Rec IsNot Nothing AndAlso Not Rec.IsClosed Then Rec.Close()
        Rec = Nothing
        Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGrid )")

    End Sub

End Class
