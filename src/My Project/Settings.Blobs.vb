Option Strict On
Option Explicit On

Namespace My

    'The Azure Blob Storage account of ABC_Blobs (invoice evidence images). app.config may
    'override it; the default is the local Azurite host on this machine.
    Partial Friend NotInheritable Class MySettings

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),
         Global.System.Configuration.DefaultSettingValueAttribute("DefaultEndpointsProtocol=http;AccountName=devstoreaccount1;AccountKey=Eby8vdM02xNOcqFlqUwJPLlmEtlCDXJ1OUzFT50uSRZ6IFsuFq2UVErCz4I6tq/K1SZFPTOtr/KBHBeksoGMGw==;BlobEndpoint=http://localhost:10000/devstoreaccount1;")>
        Public ReadOnly Property ConexionBlobs() As String
            Get
                Return CType(Me("ConexionBlobs"), String)
            End Get
        End Property
    End Class
End Namespace
