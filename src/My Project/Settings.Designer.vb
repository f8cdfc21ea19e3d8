Option Strict On
Option Explicit On

Namespace My

    'The program's settings: the database it connects to, the user and company it runs as, and
    'the folders that the code reads. app.config may override each default.
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.0.0.0"),
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=localhost,14330;Initial Catalog=torreVio;User ID=torreVio;Password=torreVio;Connect Timeout=15;MultipleActiveResultSets=True")>
        Public ReadOnly Property ConexionBD() As String
            Get
                Return CType(Me("ConexionBD"), String)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public Property Id_Empresa() As String
            Get
                Return CType(Me("Id_Empresa"), String)
            End Get
            Set(value As String)
                Me("Id_Empresa") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("ADMIN")>
        Public Property Usuario() As String
            Get
                Return CType(Me("Usuario"), String)
            End Get
            Set(value As String)
                Me("Usuario") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Reportes")>
        Public ReadOnly Property RutaReportes() As String
            Get
                Return CType(Me("RutaReportes"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("SAT")>
        Public ReadOnly Property RutaArchivosSAT() As String
            Get
                Return CType(Me("RutaArchivosSAT"), String)
            End Get
        End Property

        'The program module: names the folder of its reports under RutaReportes.
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("TORREVIO")>
        Public ReadOnly Property Modulo() As String
            Get
                Return CType(Me("Modulo"), String)
            End Get
        End Property

        'LOCAL or REMOTA: which report server the web links use.
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("LOCAL")>
        Public ReadOnly Property TipoConexion() As String
            Get
                Return CType(Me("TipoConexion"), String)
            End Get
        End Property

        'Suffix of the company's report files (CFDI33_A_<prefijo>.rpt).
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("TV")>
        Public ReadOnly Property PrefijoReporte() As String
            Get
                Return CType(Me("PrefijoReporte"), String)
            End Get
        End Property

        'Folder where the stamped XML files are kept (under V4\<empresa>).
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Comprobantes")>
        Public ReadOnly Property RutaComprobantes() As String
            Get
                Return CType(Me("RutaComprobantes"), String)
            End Get
        End Property

        'Web address of the page that authorises client movements by mail: the web host of the
        'report server's stand-in (stubs/PacService) on this machine.
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:14380/DWH/")>
        Public ReadOnly Property RutaLinkAutMovtosClientes() As String
            Get
                Return CType(Me("RutaLinkAutMovtosClientes"), String)
            End Get
        End Property

        'The CSD certificate file in RutaArchivosSAT\<empresa>.
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("empresa.cer")>
        Public ReadOnly Property ArchivoCer() As String
            Get
                Return CType(Me("ArchivoCer"), String)
            End Get
        End Property

        'The CSD private key file in RutaArchivosSAT\<empresa>.
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("empresa.key")>
        Public ReadOnly Property ArchivoKey() As String
            Get
                Return CType(Me("ArchivoKey"), String)
            End Get
        End Property

        'Password of the CSD private key.
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property ClaveKey() As String
            Get
                Return CType(Me("ClaveKey"), String)
            End Get
        End Property

        'SMTP host that sends the program's mail.
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("localhost")>
        Public ReadOnly Property ServidorCorreo() As String
            Get
                Return CType(Me("ServidorCorreo"), String)
            End Get
        End Property

        'Sender account of the program's mail.
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("torrevio@localhost")>
        Public ReadOnly Property CorreoSistema() As String
            Get
                Return CType(Me("CorreoSistema"), String)
            End Get
        End Property

        'Password of the sender account.
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property ClaveCorreoSistema() As String
            Get
                Return CType(Me("ClaveCorreoSistema"), String)
            End Get
        End Property

        'Colour of the active button in authorisation mails.
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("#2E7D32")>
        Public ReadOnly Property ColorBotonActivoCorreo() As String
            Get
                Return CType(Me("ColorBotonActivoCorreo"), String)
            End Get
        End Property

        'Colour of the inactive button in authorisation mails.
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("#9E9E9E")>
        Public ReadOnly Property ColorBotonInactivoCorreo() As String
            Get
                Return CType(Me("ColorBotonInactivoCorreo"), String)
            End Get
        End Property

        'User at the PAC; the company RFC when empty.
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property UsuarioPAC() As String
            Get
                Return CType(Me("UsuarioPAC"), String)
            End Get
        End Property

        'Password at the PAC.
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property ClavePAC() As String
            Get
                Return CType(Me("ClavePAC"), String)
            End Get
        End Property

        'Branch kinds (Sucursales.tipo) that the client areas list; all when empty.
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property TipoSucursalesClientes() As String
            Get
                Return CType(Me("TipoSucursalesClientes"), String)
            End Get
        End Property

        'Branch kinds that the accounting areas list; all when empty.
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property TipoSucursalesContabilidad() As String
            Get
                Return CType(Me("TipoSucursalesContabilidad"), String)
            End Get
        End Property

        'Branches that deliver: TODAS, a comma list, or empty for none.
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("TODAS")>
        Public ReadOnly Property SucursalesReparto() As String
            Get
                Return CType(Me("SucursalesReparto"), String)
            End Get
        End Property

        'The branch the program runs at.
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property Id_Sucursal() As String
            Get
                Return CType(Me("Id_Sucursal"), String)
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.torreVio.My.MySettings
            Get
                Return Global.torreVio.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
