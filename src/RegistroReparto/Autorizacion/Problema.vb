Namespace RegistroReparto.Autorizacion
    ''' <summary>
    ''' Data holder for one problem row as filled by ProblemaRepo.ProblemaCarga. Nothing is
    ''' validated here, so every field holds exactly what the row had, including Fum and usuario.
    ''' </summary>
    Public Class Problema
        ''' <summary>
        ''' Each property below reads and writes its own backing field with no checks, so a new
        ''' instance holds the type defaults: 0, Nothing for the strings, False, and Date.MinValue.
        ''' </summary>
        Private _idProblema As Integer
        Private _idMovimiento As String
        Private _comentarios As String
        Private _activo As Boolean
        ''' <summary>
        ''' Until Fum is assigned it stays Date.MinValue, and code reading it cannot tell that from
        ''' a stored value equal to Date.MinValue.
        ''' </summary>
        Private _fum As Date
        Private _usuario As String
        Public Property IdProblema As Integer
            Get
                Return _idProblema
            End Get
            Set(ByVal value As Integer)
                _idProblema = value
            End Set
        End Property

        ''' <summary>
        ''' IdMovimiento is a String, unlike the Integer IdProblema, so it reads as Nothing when
        ''' never set.
        ''' </summary>
        Public Property IdMovimiento As String
            Get
                Return _idMovimiento
            End Get
            Set(ByVal value As String)
                _idMovimiento = value
            End Set
        End Property

        Public Property Comentarios As String
            Get
                Return _comentarios
            End Get
            Set(ByVal value As String)
                _comentarios = value
            End Set
        End Property

        ''' <summary>
        ''' Activo defaults to False, so an instance whose Activo is never assigned reads as
        ''' inactive.
        ''' </summary>
        Public Property Activo As Boolean
            Get
                Return _activo
            End Get
            Set(ByVal value As Boolean)
                _activo = value
            End Set
        End Property

        Public Property Fum As Date
            Get
                Return _fum
            End Get
            Set(ByVal value As Date)
                _fum = value
            End Set
        End Property

        Public Property Usuario As String
            Get
                Return _usuario
            End Get
            Set(ByVal value As String)
                _usuario = value
            End Set
        End Property
    End Class
End Namespace
