Namespace RegistroReparto.Optimizacion
''' <summary>
''' A route-optimisation request of a branch for one departure date, with the request JSON sent to
''' the optimiser, as regrep.SolicitudOptimizacionCarga returns it.
''' </summary>
Public Class SolicitudOptimizacion
   Public Property IdSolicitud As String
   Public Property IdEmpresa As String
   Public Property Sucursal As String
   Public Property FechaSalida As Date
   Public Property Folio As Integer
   Public Property HoraSalida As String
   Public Property Optimizada As Boolean
   Public Property Aceptada As Boolean
   Public Property IdSalida As String
   Public Property UsuarioAcepta As String
   Public Property SolicitudJson As String
   Public Property Fum As Date
End Class

''' <summary>
''' The totals of an optimiser response (APIResponse.summary); the same figures Route holds per
''' route, summed over all routes.
''' </summary>
Public Class Summary
   Public Property cost As Integer
   Public Property routes As Integer
   Public Property unassigned As Integer
   Public Property delivery As Integer()
   Public Property amount As Integer()
   Public Property pickup As Integer()
   Public Property setup As Integer
   Public Property service As Integer
   Public Property duration As Integer
   Public Property waiting_time As Integer
   Public Property priority As Integer
   Public Property computing_times As ComputingTimes
End Class
End Namespace
