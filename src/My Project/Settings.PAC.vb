Option Strict On
Option Explicit On

Namespace My

    'The PAC's test host that the code's test mode (Pruebas = True of TimbrarXmlv40 and
    'CancelacionFiscalV4) reaches, with its scheme. app.config may override it; the default is the
    'local stand-in stubs/PacService on this machine. The production hosts stay in the code.
    Partial Friend NotInheritable Class MySettings

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:14380")>
        Public ReadOnly Property HostPruebasPAC() As String
            Get
                Return CType(Me("HostPruebasPAC"), String)
            End Get
        End Property
    End Class
End Namespace
