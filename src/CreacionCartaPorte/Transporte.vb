Namespace CreacionCartaPorte
''' <summary>
''' The vehicle of a waybill (autotransporte), as CartaPorteController.ObtenerDatosVehiculo loads
''' it and TransporteConexiones.GuardaDatosVehiculo sends it.
''' </summary>
Public Class Transporte

  ''' <summary>
  ''' Every string starts as String.Empty and every flag as False. A new vehicle therefore has no
  ''' trailers, and PrimaSeguro and PesoVehicular are 0 until the caller sets them.
  ''' </summary>
  Public Sub New(ByVal llaveGeneradaCartaPorte As String)
    Me.LlaveGeneradaCartaPorte = llaveGeneradaCartaPorte
    PermSct = String.Empty
    NumPermisoSct = String.Empty
    ConfigVehicular = String.Empty
    Placa = String.Empty
    AnioModelo = String.Empty
    Aseguradora = String.Empty
    Poliza = String.Empty
    AseguradoraMedAmbiente = String.Empty
    PolizaMedAmbiente = String.Empty
    AseguradoraCarga = String.Empty
    PolizaCarga = String.Empty
    SubTipoRem1 = String.Empty
    Placa1 = String.Empty
    SubTipoRem2 = String.Empty
    Placa2 = String.Empty
  End Sub

  Public Property LlaveGeneradaCartaPorte As String
  Public Property PermSct As String
  Public Property NumPermisoSct As String
  Public Property ConfigVehicular As String
  Public Property Placa As String
  Public Property AnioModelo As String
  Public Property Aseguradora As String
  Public Property Poliza As String
  Public Property AseguradoraMedAmbiente As String
  Public Property PolizaMedAmbiente As String
  Public Property AseguradoraCarga As String
  Public Property PolizaCarga As String
  Public Property PrimaSeguro As Decimal
  ''' <summary>
  ''' The trailer flags are not tied to SubTipoRem1/Placa1 or SubTipoRem2/Placa2. Clearing a flag
  ''' leaves its subtype and plate as they were.
  ''' </summary>
  Public Property TieneRemolque1 As Boolean
  Public Property TieneRemolque2 As Boolean
  Public Property SubTipoRem1 As String
  Public Property Placa1 As String
  Public Property SubTipoRem2 As String
  Public Property Placa2 As String
  Public Property PesoVehicular As Decimal
  Public Property LogisticaInversa As Boolean

End Class
End Namespace
