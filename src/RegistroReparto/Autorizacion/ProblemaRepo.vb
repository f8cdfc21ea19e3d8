' Reads and records problems tied to a movement through stored procedures, using the inherited
' connection helpers. Each call first creates the procedure command, then adds the input
' parameters, then executes it. Loading maps the first result row into a Problema. Saving returns
' the procedure's boolean outcome and passes its message back in msgSalida.
Imports torreVio.RegistroReparto.Reparto.Helpers
Namespace RegistroReparto.Autorizacion
    Public Class ProblemaRepo
        Inherits RegRepConexiones

        Public Function ProblemaCarga(ByRef idProblema As Integer) As Problema
            Dim problema As Problema
            Dim dataRow As DataRow
            Dim dt As DataTable
            CreaSp("regrep.ProblemaCarga")
            AnadeParametroInput("@ParIntProblema", idProblema)
            dt = ObtenDataSet().Tables(0)
            dataRow = Nothing
            ' An empty result raises an exception with the CARGA_PROBLEMA message rather than
            ' returning Nothing.
            If dt.Rows.Count = 0 Then
                Throw New Exception(Mensajes.ObtenerMensaje("CARGA_PROBLEMA"))
            End If
            dataRow = dt.Rows(0)
            ' Only the first row is used. The Parse calls throw when a column value cannot be
            ' converted to the target type.
            problema = New Problema With {
                .IdProblema = Integer.Parse(dataRow("idProblema")),
                .IdMovimiento = dataRow("idMovimiento").ToString,
                .Comentarios = dataRow("comentarios").ToString,
                .Activo = Boolean.Parse(dataRow("activo")),
                .Fum = Date.Parse(dataRow("Fum")),
                .Usuario = dataRow("usuario").ToString
            }
            Return problema
        End Function

        Public Function ProblemaGuarda(ByRef idMovimiento As String, ByRef comentarios As String, ByRef usuario As String, ByRef msgSalida As String) As Boolean
            CreaSp("regrep.ProblemaRegistra")
            AnadeParametroInput("@ParCadMovimiento", idMovimiento)
            AnadeParametroInput("@ParCadComentarios", comentarios)
            AnadeParametroInput("@ParCadUsuario", usuario)

            ' Output parameters are added after the inputs. EjecutaObtenSalida then runs the
            ' procedure and fills msgSalida with its message.
            AnadeParametrosSalida()
            Return EjecutaObtenSalida(msgSalida)
        End Function
    End Class
End Namespace
