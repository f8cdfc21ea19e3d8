' Checks through a stored procedure whether a request may become a departure, returning the
' procedure's boolean outcome and passing its message back through msgSalida.
Imports torreVio.RegistroReparto.Reparto.Helpers
Namespace RegistroReparto.Autorizacion
    Public Class AutorizacionRepo
        Inherits RegRepConexiones

        Public Function PuedeConvertirSolicitudEnSalida(ByRef idSolicitud As String, ByRef msgSalida As String) As Boolean
            CreaSp("regrep.PuedeConvertirSolicitudSalida")
            AnadeParametroInput("@ParCadSolicitud", idSolicitud)
            AnadeParametrosSalida()
            Return EjecutaObtenSalida(msgSalida)
        End Function
    End Class
End Namespace
