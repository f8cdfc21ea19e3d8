' Represents one line of a departure: a movement id, its type and a row number, set at
' construction and changeable afterwards. Equality compares the row number and the movement only,
' which Salida.DetalleAnade relies on to skip duplicates.
Namespace RegistroReparto.Salida
    Public Class SalidaDetalle
        Private _movimiento As String
        Private _tipoMovimiento As String
        Private _renglon As Long
        Public Sub New(movimiento As String, tipoMovimiento As String, renglon As Long)
            _movimiento = movimiento
            _tipoMovimiento = tipoMovimiento
            _renglon = renglon
        End Sub

        Public Property Movimiento As String
            Get
                Return _movimiento
            End Get
            Set(value As String)
                _movimiento = value
            End Set
        End Property

        Public Property TipoMovimiento As String
            Get
                Return _tipoMovimiento
            End Get
            Set(value As String)
                _tipoMovimiento = value
            End Set
        End Property

        Public Property Renglon As Long
            Get
                Return _renglon
            End Get
            Set(value As Long)
                _renglon = value
            End Set
        End Property

        ''' <summary>
        ''' The type is ignored here. Passing an object of another class throws
        ''' InvalidCastException, and passing Nothing, or an argument whose Movimiento is Nothing,
        ''' throws on member access.
        ''' </summary>
        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            Return DirectCast(obj, SalidaDetalle).Renglon.Equals(_renglon) AndAlso DirectCast(obj, SalidaDetalle).Movimiento.Equals(_movimiento)
        End Function
    End Class
End Namespace
