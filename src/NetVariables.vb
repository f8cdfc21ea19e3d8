Imports System.Data.SqlClient

''' <summary>
''' The program's globals: the company, user and session that it runs as, and the values that one
''' form leaves for another to read. Set at start from My.Settings and the database.
''' </summary>
Public Module NetVariables

    ' --- Session: company, user, module --------------------------------------------------------
    ''' <summary>The company's key (Gob_empresas.id_empresa), a string such as "EAGLE".</summary>
    Public Glb_Id_Empresa As String = ""
    Public Glb_Cve_Empresa As String = ""
    Public GLb_NombreEmpresa As String = ""
    Public Glb_Rfc_Empresa As String = ""
    Public Glb_DomicilioEmpresa As String = ""
    Public Glb_MensajeEmpresa As String = ""
    Public Glb_CveTipoEmpresa As String = ""
    Public GLb_LogoEmpresa As Byte()
    ''' <summary>The session's country (SAT c_Pais), used to filter address catalogues.</summary>
    Public Pais As String = "MEX"

    Public Glb_Usuario As String = ""
    Public Glb_Id_Usuario As String = ""
    Public Glb_NombreUsuario As String = ""
    Public Glb_MailUsuario As String = ""
    Public Glb_GrupoUsuario As String = ""
    Public Glb_TipoPerfil As String = ""
    Public Glb_Id_Empleado As String = ""
    Public Glb_Id_Empleado_Logueado As String = ""
    Public Glb_Id_Sucursal As String = ""
    Public Glb_Alm_Ver_Costos As String = ""
    ''' <summary>The profile's access rights per form: Forma, InsertarDatos, ActualizarDatos,
    ''' EliminarDatos, LeerDatos ("1" grants). Read by NetFunciones.EvaluarAcciones.</summary>
    Public Glb_dtAccesos_Perfil As DataTable = NuevaTablaAccesos()

    ''' <summary>The program module whose report folder is used (ENETVENTAS, TORREVIO ...).</summary>
    Public Glb_Modulo As String = ""
    Public Glb_TipoConexion As String = ""
    ''' <summary>Connection string for code that opens its own connection.</summary>
    Public Glb_ConStr As String = ""

    ' Which branch kinds each area lists, and the branches that deliver (comma list or TODAS).
    Public Glb_TipoSucursales_Clientes As String = ""
    Public Glb_TipoSucursales_Contabilidad As String = ""
    Public Glb_Sucursales_Reparto As String = ""

    ' --- Folders, reports, mail, PAC ------------------------------------------------------------
    Public GlbRutaAccesoReportes As String = ""
    Public NombreReporteCrystal As String = ""
    Public Glb_Prefijo_Reporte As String = ""
    Public GlbRUTA_ARCHIVOS_SAT As String = ""
    Public GlbRUTA_LINK_AUT_MOVTOS_CLIENTES As String = ""
    Public Glb_URL_COMPROBANTES As String = ""
    Public Glb_Archivo_cer As String = ""
    Public Glb_Archivo_key As String = ""
    Public Glb_pass_Key As String = ""

    Public sDominioMail As String = ""
    Public sMailDWH As String = ""
    Public sPassDWHMail As String = ""
    Public Glb_BackColorActivoAuthMail As String = ""
    Public Glb_BackColorInactivoAuthMail As String = ""

    Public Glb_user_PAC As String = ""
    Public Glb_pwd_PAC As String = ""
    Public Glb_host_PAC As String = ""
    Public Glb_server_path_PAC As String = ""
    Public Glb_Url_endpoint_SAT As String = ""

    ' --- The client last looked up (CLI_SP_TraerDatosxCliente and the client forms) -------------
    Public Glb_IdCliente As String = ""
    Public Glb_IdCliente_Ant As String = ""
    Public Glb_NombreCliente As String = ""
    Public Glb_RfcCliente As String = ""
    Public Glb_EstadoCliente As String = ""
    Public Glb_EstatusCliente As String = ""
    Public Glb_PlazoCliente As String = ""
    Public Glb_LimiteCreditoCliente As Double
    Public GLB_SaldoActual As Double
    Public GLB_SaldoNormal As Double
    Public GLB_SaldoVencido As Double
    Public GLB_SaldoaVafor As Double
    Public GLB_ListaPrecioCliente As Integer
    Public GLB_IvaFrontera As Double
    Public Glb_c_UsoCFDI As String = ""
    Public Glb_c_FormaDePagoCliente As String = ""
    Public Glb_c_MetodoDePagoCliente As String = ""
    Public Glb_NumCtaPagoCliente As String = ""
    Public Glb_RegimenFiscalCli As String = ""
    Public Glb_c_RegimenFiscalCli As String = ""
    Public Glb_DireccionFCliente As String = ""
    Public Glb_EntreCallesFCliente As String = ""
    Public Glb_ColoniaFCliente As String = ""
    Public Glb_NoExteriorFCliente As String = ""
    Public Glb_CiudadFCliente As String = ""
    Public Glb_EstadoFCliente As String = ""
    Public Glb_CodigoPostalFCliente As String = ""
    Public Glb_c_PaisFCliente As String = ""
    Public Glb_PaisFCliente As String = ""
    Public Glb_Id_VendedorCliente As String = ""
    Public Glb_Nom_VendedorCliente As String = ""
    Public Glb_MailVendedor As String = ""
    Public Glb_UltFactura As String = ""
    Public Glb_UltPago As String = ""
    ''' <summary>1 when the last client lookup found the client.</summary>
    Public Glb_iExisteCliente As Integer

    Public Glb_Sucursal_Frontera As Boolean
    Public Glb_UnidadVtaArticulo As String = ""
    Public Glb_Id_Vendedor As String = ""
    ''' <summary>1 vendedor, 2 coordinador, 3 gerente (frmFactPorSucursal).</summary>
    Public Glb_Id_Tipo As Integer

    ' --- CFDI hand-over (status and cancellation dialogs, related documents) --------------------
    Public Glb_sUUIDRel As String = ""
    Public Glb_sCveDocumentoFacturaRel As String = ""
    Public Glb_SaldoDoctoRel As Double
    Public Glb_UUID_Rel_CFDI As String = ""
    Public Glb_cMotivoCANC_CFDI As String = ""
    Public Glb_MotivoCANC_CFDI As String = ""
    Public Glb_UUID_Cfdi As String = ""
    Public Glb_Rfc_E_Cfdi As String = ""
    Public Glb_Rfc_R_Cfdi As String = ""
    Public Glb_Email_E_Cfdi As String = ""
    Public Glb_Email_R_Cfdi As String = ""
    Public Glb_Total_Cfdi As Double
    Public Glb_Id_Cliente_Cfdi As String = ""
    Public Glb_Cliente_Cfdi As String = ""
    Public Glb_Cve_Documento_Cfdi As String = ""
    Public Glb_Tipo_Cfdi As String = ""
    Public Glb_iCFDI_Cancelado As Integer
    Public XmlCadenaOriginal As String = ""

    ' --- Promotions chosen in frmSeleccionarPromo ----------------------------------------------
    Public Glb_iTienePromocion As Integer
    Public Glb_iId_Promocion As Integer
    Public Glb_sPromoOpcion As String = ""
    Public Glb_sClavePromocion As String = ""
    Public Glb_sTipoPromocion As String = ""

    ' --- Compensation: supplier accounts and the purchase order chosen in frmSelOC_Compensacion -
    Public Glb_CtaPro1 As String = ""
    Public Glb_CtaPro2 As String = ""
    Public sOC_Sel As String = ""
    Public sCompensacion_OC_Sel As String = ""
    Public sConcepto_OC_Sel As String = ""
    Public dTotal_OC_Sel As Decimal
    Public dImpIva_OC_Sel As Decimal

    ' --- Actions and answers between forms ----------------------------------------------------
    ''' <summary>1 alta, 2 modificación, 3 consulta, 4 eliminación.</summary>
    Public AccionClientes As Integer
    Public AccionPedidos As Integer
    Public iAccion As Integer
    ''' <summary>1 when frmSelTipoEntregaFactura changed something and the caller must refresh.</summary>
    Public iActualizaGrid As Integer
    ''' <summary>"SI" when frmSupervisor approved, else "NO".</summary>
    Public Supervisor As String = "NO"
    ''' <summary>The result of an update that succeeded (ConsultasComisiones.Agregar_Exlusiones).</summary>
    Public Const ResultUpd As Integer = 0

    ''' <summary>
    ''' Sets the session's globals from My.Settings, opens the database connection and reads the
    ''' company and the user from the database.
    ''' </summary>
    Public Sub IniciarVariablesGlobales()
        Glb_Id_Empresa = My.Settings.Id_Empresa
        Glb_Usuario = My.Settings.Usuario
        Glb_Id_Usuario = My.Settings.Usuario
        Glb_Modulo = My.Settings.Modulo
        Glb_TipoConexion = My.Settings.TipoConexion
        Glb_ConStr = My.Settings.ConexionBD

        GlbRutaAccesoReportes = My.Settings.RutaReportes
        Glb_Prefijo_Reporte = My.Settings.PrefijoReporte
        GlbRUTA_ARCHIVOS_SAT = My.Settings.RutaArchivosSAT
        Glb_URL_COMPROBANTES = My.Settings.RutaComprobantes
        GlbRUTA_LINK_AUT_MOVTOS_CLIENTES = My.Settings.RutaLinkAutMovtosClientes
        Glb_Archivo_cer = My.Settings.ArchivoCer
        Glb_Archivo_key = My.Settings.ArchivoKey
        Glb_pass_Key = My.Settings.ClaveKey

        sDominioMail = My.Settings.ServidorCorreo
        sMailDWH = My.Settings.CorreoSistema
        sPassDWHMail = My.Settings.ClaveCorreoSistema
        Glb_BackColorActivoAuthMail = My.Settings.ColorBotonActivoCorreo
        Glb_BackColorInactivoAuthMail = My.Settings.ColorBotonInactivoCorreo

        Glb_user_PAC = My.Settings.UsuarioPAC
        Glb_pwd_PAC = My.Settings.ClavePAC

        Glb_TipoSucursales_Clientes = My.Settings.TipoSucursalesClientes
        Glb_TipoSucursales_Contabilidad = My.Settings.TipoSucursalesContabilidad
        Glb_Sucursales_Reparto = My.Settings.SucursalesReparto
        Glb_Id_Sucursal = My.Settings.Id_Sucursal

        Conexiones.AbrirConexion()

        DatosEmpresa(Glb_Id_Empresa)
        LeerUsuario()
        LeerAccesosPerfil()
    End Sub

    ''' <summary>Reads the company's row of Gob_empresas into the company's globals (name, RFC,
    ''' address, message, logo), as the report headers print them.</summary>
    Public Sub DatosEmpresa(ByVal Empresa As String)
        Dim cmd As New SqlCommand("Select * From Gob_empresas Where id_empresa = @id_empresa", Conexiones.Glb_cnnServer)
        cmd.Parameters.AddWithValue("@id_empresa", Trim(Empresa))
        Using dr As SqlDataReader = cmd.ExecuteReader()
            If dr.Read() Then
                GLb_NombreEmpresa = Campo(dr, "Empresa")
                Glb_Rfc_Empresa = Campo(dr, "rfc")
                Glb_Cve_Empresa = Campo(dr, "Cve_Empresa")
                Glb_DomicilioEmpresa = Campo(dr, "Domicilio")
                Glb_MensajeEmpresa = Campo(dr, "Mensaje")
                Glb_CveTipoEmpresa = Campo(dr, "CveTipoEmpresa")
                If TieneCampo(dr, "Logo") AndAlso Not IsDBNull(dr("Logo")) Then GLb_LogoEmpresa = CType(dr("Logo"), Byte())
                If Glb_user_PAC.Length = 0 Then Glb_user_PAC = Glb_Rfc_Empresa
            End If
        End Using
    End Sub

    ''' <summary>Reads the user's row of NombresUsuarioWeb (name, mail, group, profile, employee).</summary>
    Private Sub LeerUsuario()
        Dim cmd As New SqlCommand("Select * From NombresUsuarioWeb Where id = @id", Conexiones.Glb_cnnServer)
        cmd.Parameters.AddWithValue("@id", Glb_Id_Usuario)
        Using dr As SqlDataReader = cmd.ExecuteReader()
            If dr.Read() Then
                Glb_NombreUsuario = Campo(dr, "nombre")
                Glb_MailUsuario = Campo(dr, "email")
                Glb_GrupoUsuario = Campo(dr, "grupo")
                Glb_TipoPerfil = Campo(dr, "TipoPerfil")
                Glb_Id_Empleado = Campo(dr, "id_empleado")
                Glb_Alm_Ver_Costos = Campo(dr, "Alm_Ver_Costos")
            End If
        End Using
        Glb_Id_Empleado_Logueado = Glb_Id_Empleado
    End Sub

    ''' <summary>Reads the user's profile accesses (a row a form: Forma and "1" or "0" for each
    ''' action) into Glb_dtAccesos_Perfil, which EvaluarAcciones applies to the forms' buttons.</summary>
    Private Sub LeerAccesosPerfil()
        Dim cmd As New SqlCommand("Select Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos From Accesos_Perfil Where Id_Usuario = @Id_Usuario", Conexiones.Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Usuario", Glb_Id_Usuario)
        Glb_dtAccesos_Perfil.Clear()
        Using dr As SqlDataReader = cmd.ExecuteReader()
            While dr.Read()
                Glb_dtAccesos_Perfil.Rows.Add(Campo(dr, "Forma"), Campo(dr, "InsertarDatos"), Campo(dr, "ActualizarDatos"), Campo(dr, "EliminarDatos"), Campo(dr, "LeerDatos"))
            End While
        End Using
    End Sub

    Private Function TieneCampo(dr As SqlDataReader, nombre As String) As Boolean
        For i As Integer = 0 To dr.FieldCount - 1
            If String.Equals(dr.GetName(i), nombre, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    ''' <summary>The trimmed text of a column of the row, "" when the row has no such column or it is NULL.</summary>
    Private Function Campo(dr As SqlDataReader, nombre As String) As String
        If Not TieneCampo(dr, nombre) OrElse IsDBNull(dr(nombre)) Then Return ""
        Return dr(nombre).ToString.Trim
    End Function

    Private Function NuevaTablaAccesos() As DataTable
        Dim dt As New DataTable("Accesos_Perfil")
        For Each c As String In {"Forma", "InsertarDatos", "ActualizarDatos", "EliminarDatos", "LeerDatos"}
            dt.Columns.Add(c, GetType(String))
        Next
        Return dt
    End Function
End Module
