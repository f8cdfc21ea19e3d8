Namespace RegistroReparto.Reparto.Helpers

    ''' <summary>
    ''' The messages of the delivery (Reparto) area, by code. Some carry {0}, {1} ... places that
    ''' the caller fills with String.Format.
    ''' </summary>
    Public Module Mensajes

        Private ReadOnly Textos As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"CARGA_PROBLEMA", "No se encontró el problema de entrega solicitado."},
            {"CARGA_SALIDA", "No se encontró la salida solicitada."},
            {"CARGA_GASTO", "No se encontró la solicitud de gasto."},
            {"CARGA_OPTIMIZACION", "No se encontró la optimización de rutas solicitada."},
            {"CARGA_VEHICULOS", "No se encontraron vehículos disponibles para la optimización."},
            {"VEHICULOS_NOHORARIO", "Hay vehículos sin horario de trabajo registrado."},
            {"CARGA_INFOENTREGASUM", "No se encontró el resumen de la información de entrega."},
            {"CARGA_INFOENTREGAST", "No se encontró el detalle de la información de entrega."},
            {"REP_PERMISOS", "El usuario no tiene permiso para realizar esta operación de reparto."},
            {"FACT_NOENTALM", "La factura no ha sido entregada por facturación al almacén."},
            {"FACT_ENTREP", "La factura ya fue entregada a reparto."},
            {"FACT_RECALM", "La factura no ha sido recibida por el almacén."},
            {"FACT_RECCLIENTE", "La factura ya fue recibida por el cliente."},
            {"FACT_NOSALIDA", "La factura no tiene una salida asignada."},
            {"FACT_NOREPARTO", "La factura no ha sido entregada a reparto."},
            {"FACT_ENTALMF", "La factura ya fue devuelta por el almacén a facturación."},
            {"FACT_PROBENTR", "La entrega de la factura tiene un problema registrado."},
            {"FACT_ESTANOREC", "La factura no puede recibirse en su estatus actual: {0}."},
            {"FACT_NORECCLIENTE", "La factura no ha sido recibida por el cliente."},
            {"FACT_YARECFACT", "La factura ya fue recibida por facturación."},
            {"FACT_NOFACTENT", "La factura no ha sido entregada por el almacén a facturación."},
            {"SALIDA_NOSALIDA", "La salida aún no ha salido."},
            {"SALIDA_NORETORNO", "La salida aún no ha regresado."},
            {"SUC_NOLOC", "Seleccione una sucursal válida."},
            {"OPERADOR_NOLOC", "Seleccione un operador válido."},
            {"VEH_NOSELECCIONADO", "Seleccione un vehículo."},
            {"SALIDA_FECHAHORA", "La fecha y hora de regreso no puede ser anterior a la de salida."},
            {"SALIDA_NOMOD", "La salida ya regresó; no puede modificarse."},
            {"SALIDA_OCUSALIDA", "La salida ya fue registrada."},
            {"SALIDA_OCURETORNO", "El regreso de la salida ya fue registrado."},
            {"SALIDA_NOOCUSALIDA", "No se ha registrado la salida; no puede registrarse el regreso."},
            {"SALIDA_KMCERO", "El kilometraje {0} debe ser mayor que cero."},
            {"SALIDA_KMPREVIO", "El kilometraje no puede ser menor que el kilometraje actual del vehículo ({0})."},
            {"SALIDA_KMINCORRECTO", "El kilometraje de regreso no puede ser menor que el de salida ({0})."},
            {"SALIDA_RETRASO_COM", "La salida tiene un retraso sin comentar; registre el motivo del retraso."},
            {"SALIDA_PEDIDO", "Capture el número de pedido de gasolina."},
            {"INCLUYA_MOVTOS", "Incluya al menos un movimiento."},
            {"TD_HORA", "El campo {0} debe tener el formato HH:MM de 24 horas."},
            {"TD_DECIMAL", "El campo {0} debe ser un número."},
            {"TD_CADENA", "El campo {0} es obligatorio."},
            {"REGEXP_HORA", "^(0[0-9]{1}|1[0-9]{1}|2[0-3]{1}):(0[0-9]{1}|[1-5]{1}[0-9]{1})$"},
            {"NO_EN_LONG", "El campo {0} debe tener entre {1} y {2} caracteres."},
            {"EXCEDE_LONG", "El campo {0} no puede exceder {1} caracteres."}
        }

        ''' <summary>The message of a code; the code itself when it has none.</summary>
        Public Function ObtenerMensaje(ByVal Codigo As String) As String
            Dim texto As String = Nothing
            If Codigo IsNot Nothing AndAlso Textos.TryGetValue(Codigo.Trim, texto) Then Return texto
            Return Codigo
        End Function

    End Module

End Namespace
