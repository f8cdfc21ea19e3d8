Namespace RegistroReparto.Reparto
''' <summary>
''' A skill (ability a vehicle offers and a delivery may need), as regrep.SkillCarga returns it.
''' </summary>
Public Class Skill
   Public Property Renglon As Integer
   Public Property Nombre As String
   Public Property Descripcion As String
   Public Property Usuario As String
   Public Property Fum As Date
   Public Property Activo As Boolean
   Public Property Eliminado As Boolean
End Class

''' <summary>
''' A capacity measure (weight, volume...) with the most a vehicle carries of it.
''' </summary>
Public Class Medida
   Public Property Renglon As Integer
   Public Property Nombre As String
   Public Property Descripcion As String
   Public Property Activo As Boolean
   Public Property Eliminado As Boolean
   Public Property Usuario As String
   Public Property ValorMaximo As Decimal
   Public Property Fum As Date
   Public Property IncluirSiempre As Boolean
   Public Property Modificable As Boolean
   Public Property PuedeConversion As Boolean
End Class

''' <summary>
''' One time window, with hours as text (e.g. "08:00" to "14:00").
''' </summary>
Public Class VentanaTiempo
   Public Property HoraInicio As String
   Public Property HoraFin As String
End Class

''' <summary>
''' A company vehicle used for delivery: its working hours, measures and skills.
''' </summary>
Public Class VehiculoReparto
   Public Property Id As Integer
   Public Property Rendimiento As Decimal
   Public Property IdDomicilio As Long
   Public Property EsVehiculoReparto As Boolean
   Public ReadOnly Property Horarios As New List(Of VentanaTiempo)
   Public ReadOnly Property Medidas As New List(Of Medida)
   Public ReadOnly Property Skills As New List(Of Skill)

   Public Sub AnadeHorario(ByVal horario As VentanaTiempo)
      Horarios.Add(horario)
   End Sub

   Public Sub AnadeMedida(ByVal medida As Medida)
      Medidas.Add(medida)
   End Sub

   Public Sub AnadeSkill(ByVal skill As Skill)
      Skills.Add(skill)
   End Sub
End Class

''' <summary>
''' A rented vehicle, with its measures, skills and rental periods.
''' </summary>
Public Class VehiculoRenta
   Public Property Id As Integer
   Public Property Empresa As String
   Public Property Sucursal As String
   Public Property Placas As String
   Public Property Activo As Boolean
   Public Property IdProveedor As Integer
   Public Property IdEmpleado As String
   Public ReadOnly Property Medidas As New List(Of Medida)
   Public ReadOnly Property Skills As New List(Of Skill)
   Public ReadOnly Property Rentas As New List(Of VehiculoRentaPeriodo)
End Class

''' <summary>
''' One rental period of a rented vehicle and the purchase order that pays it.
''' </summary>
Public Class VehiculoRentaPeriodo
   Public Property IdRenta As Integer
   Public Property IdVehiculo As Integer
   Public Property FechaInicioRenta As Date
   Public Property FechaFinRenta As Date
   Public Property OrdenCompra As String
End Class

''' <summary>
''' How many hours ahead a branch delivers.
''' </summary>
Public Class PeriodoEntrega
   Public Property IdEmpresa As String
   Public Property IdSucursal As String
   Public Property CantidadHoras As Integer
   Public Property Usuario As String
   Public Property Fum As Date

   Public Sub New(ByVal idEmpresa As String, ByVal idSucursal As String, ByVal cantidadHoras As Integer, ByVal usuario As String, ByVal fum As Date)
      Me.IdEmpresa = idEmpresa
      Me.IdSucursal = idSucursal
      Me.CantidadHoras = cantidadHoras
      Me.Usuario = usuario
      Me.Fum = fum
   End Sub
End Class

''' <summary>
''' A reason for an urgent delivery. Id 0 is a new one.
''' </summary>
Public Class MotivoEntregaUrgente
   Public Property Id As Integer
   Public Property Descripcion As String
   Public Property Fum As Date
   Public Property Usuario As String
   Public Property Activo As Boolean

   Public Sub New(ByVal id As Integer, ByVal descripcion As String)
      Me.Id = id
      Me.Descripcion = descripcion
   End Sub
End Class
End Namespace
