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
        Public Property Id_Empresa() As Integer
            Get
                Return CType(Me("Id_Empresa"), Integer)
            End Get
            Set(value As Integer)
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
