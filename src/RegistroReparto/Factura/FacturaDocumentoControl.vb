Namespace RegistroReparto.Factura
''' <summary>
''' The steps an invoice's control document goes through, in order: billing hands it to the
''' warehouse, the warehouse takes it, hands it to delivery, the customer receives it, and the
''' warehouse returns it to billing, which takes it back.
''' </summary>
Public Enum DocumentoControlOperaciones
   EntregaFactAlmacen = 1
   RecibeFacturaAlmacen = 2
   EntregaReparto = 3
   RecibeCliente = 4
   EntregaAlmacenFactura = 5
   RecibeAlmacenFactura = 6
End Enum

''' <summary>
''' The control document of one invoice: for each step, whether it happened, who did it and when;
''' and the departure (Salida) it travels on.
''' </summary>
Public Class FacturaDocumentoControl
   Public Property Movimiento As String
   Public Property Salida As String

   Public Property EntregaFacturistaAlmacen As Boolean
   Public Property EntregaFacturistaAlmacenUsuario As String
   Public Property EntregaFacturistaAlmacenFechaHora As Date

   Public Property RecibeFacturistaAlmacen As Boolean
   Public Property RecibeFacturistaAlmacenUsuario As String
   Public Property RecibeFacturistaAlmacenFechaHora As Date

   Public Property EntregaAlmacenReparto As Boolean
   Public Property EntregaAlmacenRepartoUsuario As String
   Public Property EntregaAlmacenRepartoFechaHora As Date

   Public Property EntregaRepartoCliente As Boolean
   Public Property EntregaRepartoClienteUsuario As String
   Public Property EntregaRepartoClienteFechaHora As Date

   Public Property EntregaAlmacenFactura As Boolean
   Public Property EntregaAlmacenFacturaUsuario As String
   Public Property EntregaAlmacenFacturaFechaHora As Date

   Public Property RecibeAlmacenFactura As Boolean
   Public Property RecibeAlmacenFacturaUsuario As String
   Public Property RecibeAlmacenFacturaFechaHora As Date
End Class

''' <summary>
''' What the delivery recorded for an invoice.
''' </summary>
Public Class InformacionEntrega
   Public Property Movimiento As String
   Public Property ProblemaConEntrega As Boolean
End Class

''' <summary>
''' The status of an invoice: its name and whether it may still be changed.
''' </summary>
Public Class EstatusFactura
   Public Property Estado As String
   Public Property PuedeModificarse As Boolean
End Class

''' <summary>
''' An invoice as the control document checks it.
''' </summary>
Public Class FacturaReparto
   Public Property Movimiento As String
   Public Property Estatus As New EstatusFactura
End Class
End Namespace
