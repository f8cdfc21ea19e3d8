' Moves an invoice's control document through its hand-offs between facturista, warehouse,
' delivery run and customer. Abc only forwards search filters to FacturasRepo. RealizaOperacion
' loads the control record for one movement, runs the block matching the requested operation and
' saves the record through the same repository. Each block checks a permission and the flags left
' by earlier stages, throws an exception with text from Mensajes when a check fails, and otherwise
' sets its own flag, user and timestamp. Stages therefore have to be performed in order, and
' RecibeCliente also consults the linked Salida and the invoice itself.
Imports torreVio.RegistroReparto.Factura
Imports torreVio.RegistroReparto.Reparto.Helpers
Imports torreVio.RegistroReparto.Salida
Imports SalidaRepo = torreVio.RegistroReparto.Salida.SalidaRepo

Namespace RegistroReparto.DocumentoControl
Public Class FacturaDocumentoControlController
   ''' <summary>
   ''' Both repositories are created with the controller and reused by every call on it.
   ''' </summary>
   Private _repo As New FacturasRepo()
   Private _salidaRepo As New SalidaRepo()

   ''' <summary>
   ''' The two Boolean switches are passed through unchanged; which invoice and shipment filters
   ''' they enable is decided inside DocumentoControlAbc.
   ''' </summary>
   Public Function Abc(
    ByRef empresa As String,
    ByRef usuario As String,
    ByRef sucursal As String,
    filtrosFactura As Boolean,
    ByRef factura As String,
    estado As Integer,
    ByRef cliente As String,
    ByRef fechaInicioFactura As Date,
    ByRef fechaFinFactura As Date,
    filtrosSalida As Boolean,
    ByRef repartidor As Integer,
    ByRef fechaInicioSalida As Date,
    ByRef fechaFinSalida As Date
 ) As DataTable

      Return _repo.DocumentoControlAbc(empresa, usuario, sucursal, filtrosFactura, factura, estado, cliente, fechaInicioFactura, fechaFinFactura, filtrosSalida, repartidor, fechaInicioSalida, fechaFinSalida)

   End Function

   ''' <summary>
   ''' Returns True when the record is saved and throws otherwise, so a caller never receives False.
   ''' Permissions are checked for NetVariables.Glb_Usuario, while the usuario argument is what gets
   ''' stamped on the record. If operacion matches no block, the record is saved unchanged.
   ''' </summary>
   Public Function RealizaOperacion(
    ByRef movimiento As String,
    ByRef operacion As DocumentoControlOperaciones,
    ByRef usuario As String
   ) As Boolean

      Dim docCtrl As FacturaDocumentoControl = _repo.DocumentoControlCarga(movimiento)
      Dim mensaje As String
      Dim codigo As String


      ' First hand-off, refused once EntregaFacturistaAlmacen is set, so it can happen only once
      ' per record.
      If operacion = DocumentoControlOperaciones.EntregaFactAlmacen Then
         If docCtrl.EntregaFacturistaAlmacen = True Then
            codigo = "FACT_NOENTALM"
            Throw New Exception(Mensajes.ObtenerMensaje(codigo))
         End If

         If Not Conexiones.ChecaPermisoDeUsuario(NetVariables.Glb_Usuario, "REPARTO_FACTURISTA") Then
            codigo = "REP_PERMISOS"
            Throw New Exception(Mensajes.ObtenerMensaje(codigo))
         End If

         docCtrl.EntregaFacturistaAlmacen = True
         docCtrl.EntregaFacturistaAlmacenUsuario = usuario
         docCtrl.EntregaFacturistaAlmacenFechaHora = DateTime.Now()

      End If

      ' Receipt needs the first hand-off and is refused once EntregaAlmacenReparto is set, so it
      ' cannot be redone after the invoice has gone to delivery.
      If operacion = DocumentoControlOperaciones.RecibeFacturaAlmacen Then

         If Not Conexiones.ChecaPermisoDeUsuario(NetVariables.Glb_Usuario, "REPARTO_ALMACENISTA") Then
            codigo = "REP_PERMISOS"
            Throw New Exception(Mensajes.ObtenerMensaje(codigo))
         End If

         'Cumple condición con S.O.
         If docCtrl.EntregaFacturistaAlmacen <> True Then
            codigo = "FACT_NOENTALM"
            Throw New Exception(Mensajes.ObtenerMensaje(codigo))

         End If
         'Cumple condición con S.O.
         If docCtrl.EntregaAlmacenReparto = True Then
            codigo = "FACT_ENTREP"
            Throw New Exception(Mensajes.ObtenerMensaje(codigo))

         End If

         docCtrl.RecibeFacturistaAlmacen = True
         docCtrl.RecibeFacturistaAlmacenUsuario = usuario
         docCtrl.RecibeFacturistaAlmacenFechaHora = DateTime.Now()

      End If

      ' Handing to delivery needs the warehouse receipt, no customer delivery yet, and an assigned
      ' Salida; a blank or whitespace-only Salida counts as none.
      If operacion = DocumentoControlOperaciones.EntregaReparto Then

         If Not Conexiones.ChecaPermisoDeUsuario(NetVariables.Glb_Usuario, "REPARTO_ALMACENISTA") Then
            codigo = "REP_PERMISOS"
            Throw New Exception(Mensajes.ObtenerMensaje(codigo))
         End If

         If docCtrl.RecibeFacturistaAlmacen <> True Then
            codigo = "FACT_RECALM"
            Throw New Exception(Mensajes.ObtenerMensaje(codigo))

         End If

         'Cumple condición con S.O.
         If docCtrl.EntregaRepartoCliente = True Then
            codigo = "FACT_RECCLIENTE"
            Throw New Exception(Mensajes.ObtenerMensaje(codigo))

         End If

         If String.IsNullOrWhiteSpace(docCtrl.Salida) Then
            codigo = "FACT_NOSALIDA"
            Throw New Exception(Mensajes.ObtenerMensaje(codigo))

         End If

         docCtrl.EntregaAlmacenReparto = True
         docCtrl.EntregaAlmacenRepartoUsuario = usuario
         docCtrl.EntregaAlmacenRepartoFechaHora = DateTime.Now()

      End If

      ' Customer receipt has the most preconditions: delivery hand-off done, invoice not yet
      ' returned to the warehouse, a shipment that both left and came back, no delivery problem,
      ' and an invoice status that no longer allows changes. For example, a Salida with
      ' OcurreSalida True but OcurreRetorno False stops at SALIDA_NORETORNO.
      If operacion = DocumentoControlOperaciones.RecibeCliente Then

         If Not Conexiones.ChecaPermisoDeUsuario(NetVariables.Glb_Usuario, "REPARTO_ALMACENISTA") Then
            codigo = "REP_PERMISOS"
            Throw New Exception(Mensajes.ObtenerMensaje(codigo))

         End If

         If docCtrl.EntregaAlmacenReparto <> True Then
            codigo = "FACT_NOREPARTO"
            Throw New Exception(Mensajes.ObtenerMensaje(codigo))

         End If

         If docCtrl.EntregaAlmacenFactura = True Then
            codigo = "FACT_ENTALMF"
            Throw New Exception(Mensajes.ObtenerMensaje(codigo))

         End If

         If String.IsNullOrWhiteSpace(docCtrl.Salida) Then
            codigo = "FACT_NOSALIDA"
            Throw New Exception(Mensajes.ObtenerMensaje(codigo))

         End If

         ' The shipment is loaded only after the blank check, so SalidaCarga always receives a
         ' non-blank key.
         Dim salidaCargada As Salida.Salida

         salidaCargada = _salidaRepo.SalidaCarga(docCtrl.Salida)

         If salidaCargada.OcurreSalida <> True Then
            codigo = "SALIDA_NOSALIDA"
            Throw New Exception(Mensajes.ObtenerMensaje(codigo))
         End If

         If salidaCargada.OcurreRetorno <> True Then
            codigo = "SALIDA_NORETORNO"
            Throw New Exception(Mensajes.ObtenerMensaje(codigo))
         End If

         Dim _entrega = _repo.InformacionEntregaDetalle(movimiento)

         If _entrega.ProblemaConEntrega = True Then
            codigo = "FACT_PROBENTR"
            Throw New Exception(Mensajes.ObtenerMensaje(codigo))

         End If

         Dim facturaCargada = _repo.FacturaCarga(movimiento)

         If facturaCargada.Estatus.PuedeModificarse = True Then
            codigo = "FACT_ESTANOREC"
            ' The current status text fills the {0} placeholder of the FACT_ESTANOREC message.
            Throw New Exception(String.Format(Mensajes.ObtenerMensaje(codigo), facturaCargada.Estatus.Estado))
         End If

         docCtrl.EntregaRepartoCliente = True
         docCtrl.EntregaRepartoClienteUsuario = usuario
         docCtrl.EntregaRepartoClienteFechaHora = DateTime.Now()

      End If

      ' Returning the invoice to the warehouse needs customer receipt, no final receipt yet and a
      ' returned shipment; here a blank Salida reports SALIDA_NOSALIDA. The permission check runs
      ' after the state checks, so state errors surface first.
      If operacion = DocumentoControlOperaciones.EntregaAlmacenFactura Then
         'Cumple condición con S.O.
         If docCtrl.EntregaRepartoCliente <> True Then
            codigo = "FACT_NORECCLIENTE"
            Throw New Exception(Mensajes.ObtenerMensaje(codigo))

         End If

         If docCtrl.RecibeAlmacenFactura = True Then
            codigo = "FACT_YARECFACT"
            Throw New Exception(Mensajes.ObtenerMensaje(codigo))

         End If

         If String.IsNullOrWhiteSpace(docCtrl.Salida) Then
            codigo = "SALIDA_NOSALIDA"
            Throw New Exception(Mensajes.ObtenerMensaje(codigo))

         End If

         Dim salidaCargada As Salida.Salida

         salidaCargada = _salidaRepo.SalidaCarga(docCtrl.Salida)

         If salidaCargada.OcurreRetorno <> True Then
            codigo = "SALIDA_NORETORNO"
            Throw New Exception(Mensajes.ObtenerMensaje(codigo))

         End If

         If Not Conexiones.ChecaPermisoDeUsuario(NetVariables.Glb_Usuario, "REPARTO_ALMACENISTA") Then
            codigo = "REP_PERMISOS"
            Throw New Exception(Mensajes.ObtenerMensaje(codigo))
         End If

         docCtrl.EntregaAlmacenFactura = True
         docCtrl.EntregaAlmacenFacturaUsuario = usuario
         docCtrl.EntregaAlmacenFacturaFechaHora = DateTime.Now()

      End If

      ' Closing stage, which needs EntregaAlmacenFactura and the REPARTO_FACTURISTA permission.
      If operacion = DocumentoControlOperaciones.RecibeAlmacenFactura Then

         If docCtrl.EntregaAlmacenFactura <> True Then
            codigo = "FACT_NOFACTENT"
            Throw New Exception(Mensajes.ObtenerMensaje(codigo))

         End If

         If Not Conexiones.ChecaPermisoDeUsuario(NetVariables.Glb_Usuario, "REPARTO_FACTURISTA") Then
            codigo = "REP_PERMISOS"
            Throw New Exception(Mensajes.ObtenerMensaje(codigo))
         End If

         docCtrl.RecibeAlmacenFactura = True
         docCtrl.RecibeAlmacenFacturaUsuario = usuario
         docCtrl.RecibeAlmacenFacturaFechaHora = DateTime.Now()

      End If

      mensaje = String.Empty
      ' DocumentoControlGuarda reports failure through its Boolean result and fills mensaje by
      ' reference; that text becomes the exception message.
      Dim result = _repo.DocumentoControlGuarda(docCtrl, mensaje)


      If result <> True Then
         Throw New Exception(mensaje)
      End If

      Return result


   End Function

End Class
End Namespace
