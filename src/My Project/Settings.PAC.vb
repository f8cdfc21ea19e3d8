Option Strict On
Option Explicit On

Namespace My

    'The PAC's hosts, with their scheme: the test host that the code's test mode (Pruebas = True of
    'TimbrarXmlv40 and CancelacionFiscalV4) reaches, and the stamping and cancelling hosts of its
    'production mode (Pruebas = False). app.config may override each; the default is the local
    'stand-in stubs/PacService on this machine.
    Partial Friend NotInheritable Class MySettings

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:14380")>
        Public ReadOnly Property HostPruebasPAC() As String
            Get
                Return CType(Me("HostPruebasPAC"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:14380")>
        Public ReadOnly Property HostTimbradoPAC() As String
            Get
                Return CType(Me("HostTimbradoPAC"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:14380")>
        Public ReadOnly Property HostCancelacionPAC() As String
            Get
                Return CType(Me("HostCancelacionPAC"), String)
            End Get
        End Property
    End Class
End Namespace
