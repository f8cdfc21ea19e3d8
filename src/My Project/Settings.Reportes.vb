Option Strict On
Option Explicit On

Namespace My

    'The report server's page (DWH/Reportes.aspx) that the web links open, one for each
    'TipoConexion (LOCAL or REMOTA). app.config may override each; the default is the local
    'stand-in in stubs/PacService on this machine.
    Partial Friend NotInheritable Class MySettings

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:14380/DWH/Reportes.aspx")>
        Public ReadOnly Property UrlReportesLocal() As String
            Get
                Return CType(Me("UrlReportesLocal"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:14380/DWH/Reportes.aspx")>
        Public ReadOnly Property UrlReportesRemota() As String
            Get
                Return CType(Me("UrlReportesRemota"), String)
            End Get
        End Property
    End Class
End Namespace
