' Defines the JSON shapes exchanged with a route optimization service through Newtonsoft.Json. An
' APIRequest sends the jobs and the vehicles, and an APIResponse returns a code, the computed
' routes made of StepRoute entries, and the jobs left unassigned. Lowercase and snake_case
' property names are the wire names themselves, so renaming one changes the JSON unless a
' JsonProperty attribute is added. Neither payload references StepInfo; it holds one route's
' totals beside its steps as a DataTable and a GeoJson text.
Imports Newtonsoft.Json

Namespace RegistroReparto.Optimizacion
Public Class APIRequest

    Public Property jobs As Job()
    Public Property vehicles As Vehicle()

End Class

''' <summary>
''' Its only use here is Vehicle.costs, which is JsonIgnore'd, so its values never reach the
''' request.
''' </summary>
Public Class Cost
    Public Property fixed As Integer

    Public Property per_hour As Integer
End Class

Public Class Job
    Public Property id As Integer

    Public Property description As String
    ''' <summary>
    ''' Coordenadas de dirección
    ''' </summary>
    Public Property location As Decimal()

    Public Property delivery As Integer()

    Public Property skills As Integer()

    Public Property priority As Integer

    Public Property time_windows As Long()()

End Class

''' <summary>
''' The start and end coordinates are mapped to the JSON names "start" and "end" by JsonProperty,
''' because End is a reserved word in Visual Basic.
''' </summary>
Public Class Vehicle
    Public Property id As Integer

    Public Property profile As String

    Public Property description As String
    ''' <summary>
    ''' Coordenadas de punto de partida
    ''' </summary>
    <JsonProperty(PropertyName:="start")>
    Public Property startCoordinates As Decimal()

    ''' <summary>
    ''' Coordenadas de punto de fin
    ''' </summary>
    <JsonProperty(PropertyName:="end")>
    Public Property endCoordinates As Decimal()

    Public Property capacity As Integer()

    Public Property skills As Integer()

    Public Property time_windows As Long()()

    Public Property breaks As String()

    <JsonIgnore>
    Public Property costs As Cost()

    ''' <summary>
    ''' Arrays start empty instead of Nothing, so a vehicle sent without these being set serializes
    ''' them as [] rather than null.
    ''' </summary>
    Public Sub New()
        breaks = New String() {}
        costs = New Cost() {}
        time_windows = New Long()() {}
        capacity = New Integer() {}
        endCoordinates = New Decimal() {}
        startCoordinates = New Decimal() {}
    End Sub
End Class

Public Class APIResponse

    Public Property code As Integer

    Public Property summary As Summary

    Public Property unassigned As Job()

    Public Property routes As Route()
End Class

Public Class ComputingTimes

    Public Property loading As Integer

    Public Property solving As Integer
End Class

Public Class Route
    Public Property vehicle As Integer

    Public Property cost As Integer

    Public Property delivery As Integer()

    Public Property amount As Integer()

    Public Property pickup As Integer()

    Public Property setup As Integer

    Public Property service As Integer

    Public Property duration As Integer

    Public Property waiting_time As Integer

    Public Property steps As StepRoute()
End Class

Public Class StepInfo

    Public Property IdSolicitud As String

    Public Property Renglon As Integer


    Public Property IdVehiculo As Integer
    Public Property DescripcionVehiculo As String

    Public Property Cost As Integer

    Public Property Setup As Integer

    Public Property Service As Integer

    Public Property Duration As Integer

    Public Property WaitingTime As Integer

    Public Property Priority As Integer

    Public Property Steps As DataTable

    Public Property GeoJson As String

End Class

Public Class StepRoute
    Public Property type As String

    Public Property location As Double()

    Public Property load As Integer()

    Public Property arrival As Integer

    Public Property duration As Integer

    ''' <summary>
    ''' These are nullable so that a JSON null can be read without error and an absent value stays
    ''' Nothing instead of looking like 0.
    ''' </summary>
    Public Property id As Integer?

    Public Property service As Integer?

    Public Property waiting_time As Integer?

    Public Property job As Integer?
End Class
End Namespace
