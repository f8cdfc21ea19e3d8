' Describes one expense request tied to a departure: company, branch, request id, the requester's
' id and name, date and concept. GastoCarga in the controller returns one of these, and Salida
' holds them in its Gastos list. Identity is the request id alone, which both adding and removing
' in Salida rely on.
Namespace RegistroReparto.Salida
    Public Class SalidaGasto
        Private _idEmpresa As String
        Private _idSucursal As String
        ''' <summary>
        ''' The only field used for equality. Salida.GastoRemueve builds a probe with just this
        ''' field set.
        ''' </summary>
        Private _idSolicitud As String
        Private _idSolicita As Integer
        Private _solicita As String
        Private _fecha As Date
        Private _concepto As String

        Public Property IdEmpresa As String
            Get
                Return _idEmpresa
            End Get
            Set(value As String)
                _idEmpresa = value
            End Set
        End Property

        Public Property IdSucursal As String
            Get
                Return _idSucursal
            End Get
            Set(value As String)
                _idSucursal = value
            End Set
        End Property

        Public Property IdSolicitud As String
            Get
                Return _idSolicitud
            End Get
            Set(value As String)
                _idSolicitud = value
            End Set
        End Property

        Public Property IdSolicita As Integer
            Get
                Return _idSolicita
            End Get
            Set(value As Integer)
                _idSolicita = value
            End Set
        End Property

        Public Property Solicita As String
            Get
                Return _solicita
            End Get
            Set(value As String)
                _solicita = value
            End Set
        End Property

        Public Property Fecha As Date
            Get
                Return _fecha
            End Get
            Set(value As Date)
                _fecha = value
            End Set
        End Property

        Public Property Concepto As String
            Get
                Return _concepto
            End Get
            Set(value As String)
                _concepto = value
            End Set
        End Property

        ''' <summary>
        ''' Two expenses are equal when their IdSolicitud strings match with String.Equals, which is
        ''' ordinal and case-sensitive. An argument of another type throws InvalidCastException, and
        ''' a Nothing id on the argument throws on Equals.
        ''' </summary>
        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            Return DirectCast(obj, SalidaGasto).IdSolicitud.Equals(IdSolicitud)
        End Function
    End Class
End Namespace
