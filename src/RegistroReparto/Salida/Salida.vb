' Holds one departure: its company, branch, vehicle, operator, departure and arrival dates and
' times, odometer readings, status flags, and its lists of detail lines and expense requests. The
' controller fills it from user input or from the repository. It checks the flags so that a
' departure is registered before a return, then passes the object to the repository to save. Both
' lists are created in the constructor and exposed read-only, so callers change their contents but
' cannot replace them. Adding skips items that already compare equal, and removing matches by
' request id.
Namespace RegistroReparto.Salida
    Public Class Salida
        Private _idSalida As String
        Private _folio As Integer
        Private _idEmpresa As String
        Private _sucursal As String
        Private _fechaSalida As Date
        ''' <summary>
        ''' The time is kept as text. The controller expects 24-hour HH:mm, for example "07:45", and
        ''' splits it on the colon to build the full departure moment.
        ''' </summary>
        Private _horaSalida As String
        Private _fechaLlegada As Date
        ''' <summary>
        ''' Same HH:mm text form as the departure time. It is checked and combined with FechaLlegada
        ''' when the return is registered.
        ''' </summary>
        Private _horaLlegada As String
        Private _idVehiculo As Integer
        Private _descripcionVehiculo As String
        Private _idEmpleado As Integer
        Private _descripcionEmpleado As String
        ''' <summary>
        ''' Odometer reading at departure. The controller rejects zero or negative values, and also
        ''' values below the vehicle's stored reading unless the global user has EDITAR_SALIDAS.
        ''' </summary>
        Private _kmPrevio As Decimal
        ''' <summary>
        ''' Odometer reading at return. It must be strictly greater than the stored KmPrevio, or the
        ''' return is refused.
        ''' </summary>
        Private _kmFinal As Decimal
        ''' <summary>
        ''' Set to True when the departure is registered. Once the stored record has it, a second
        ''' departure registration is refused.
        ''' </summary>
        Private _ocurreSalida As Boolean
        ''' <summary>
        ''' Set to True when the return is registered. Once the stored record has it, Guarda and
        ''' both registration steps refuse further changes.
        ''' </summary>
        Private _ocurreRetorno As Boolean
        Private _fum As DateTime
        Private _usuario As String
        ''' <summary>
        ''' When True, Pedido must be non-blank before a return is accepted.
        ''' </summary>
        Private _usoPedidoGasolina As Boolean
        Private _pedido As String
        Private _detalle As List(Of SalidaDetalle)
        Private _gasto As List(Of SalidaGasto)
        'INFO ADICIONAL
        Private _dtInfo As DataTable

        ''' <summary>
        ''' Creates both lists up front, so Detalle and Gastos are never Nothing on a new instance.
        ''' </summary>
        Public Sub New()
            _gasto = New List(Of SalidaGasto)
            _detalle = New List(Of SalidaDetalle)
        End Sub

        Public Property IdSalida As String
            Get
                Return _idSalida
            End Get
            Set(value As String)
                _idSalida = value
            End Set
        End Property

        Public Property Folio As Integer
            Get
                Return _folio
            End Get
            Set(value As Integer)
                _folio = value
            End Set
        End Property

        Public Property IdEmpresa As String
            Get
                Return _idEmpresa
            End Get
            Set(value As String)
                _idEmpresa = value
            End Set
        End Property

        Public Property Sucursal As String
            Get
                Return _sucursal
            End Get
            Set(value As String)
                _sucursal = value
            End Set
        End Property

        Public Property FechaSalida As Date
            Get
                Return _fechaSalida
            End Get
            Set(value As Date)
                _fechaSalida = value
            End Set
        End Property

        Public Property HoraSalida As String
            Get
                Return _horaSalida
            End Get
            Set(value As String)
                _horaSalida = value
            End Set
        End Property

        Public Property FechaLlegada As Date
            Get
                Return _fechaLlegada
            End Get
            Set(value As Date)
                _fechaLlegada = value
            End Set
        End Property

        Public Property HoraLlegada As String
            Get
                Return _horaLlegada
            End Get
            Set(value As String)
                _horaLlegada = value
            End Set
        End Property

        Public Property IdVehiculo As Integer
            Get
                Return _idVehiculo
            End Get
            Set(value As Integer)
                _idVehiculo = value
            End Set
        End Property

        Public Property DescripcionVehiculo As String
            Get
                Return _descripcionVehiculo
            End Get
            Set(value As String)
                _descripcionVehiculo = value
            End Set
        End Property

        Public Property IdEmpleado As Integer
            Get
                Return _idEmpleado
            End Get
            Set(value As Integer)
                _idEmpleado = value
            End Set
        End Property

        Public Property DescripcionEmpleado As String
            Get
                Return _descripcionEmpleado
            End Get
            Set(value As String)
                _descripcionEmpleado = value
            End Set
        End Property

        Public Property KmPrevio As Decimal
            Get
                Return _kmPrevio
            End Get
            Set(value As Decimal)
                _kmPrevio = value
            End Set
        End Property

        Public Property KmFinal As Decimal
            Get
                Return _kmFinal
            End Get
            Set(value As Decimal)
                _kmFinal = value
            End Set
        End Property

        Public Property OcurreSalida As Boolean
            Get
                Return _ocurreSalida
            End Get
            Set(value As Boolean)
                _ocurreSalida = value
            End Set
        End Property

        Public Property OcurreRetorno As Boolean
            Get
                Return _ocurreRetorno
            End Get
            Set(value As Boolean)
                _ocurreRetorno = value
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

        ''' <summary>
        ''' Only the list reference is read-only. SalidaModificaManual clears this list and adds to
        ''' it directly, which skips the duplicate check in DetalleAnade.
        ''' </summary>
        Public ReadOnly Property Detalle As List(Of SalidaDetalle)
            Get
                Return _detalle
            End Get
        End Property

        Public ReadOnly Property Gastos As List(Of SalidaGasto)
            Get
                Return _gasto
            End Get
        End Property

        Public Property UsoPedidoGasolina As Boolean
            Get
                Return _usoPedidoGasolina
            End Get
            Set(ByVal value As Boolean)
                _usoPedidoGasolina = value
            End Set
        End Property

        Public Property Pedido As String
            Get
                Return _pedido
            End Get
            Set(ByVal value As String)
                _pedido = value
            End Set
        End Property

        Public Property DtInfo As DataTable
            Get
                Return _dtInfo
            End Get
            Set(ByVal value As DataTable)
                _dtInfo = value
            End Set
        End Property
        Public Sub DetalleAnade(ByRef salidaDet As SalidaDetalle)
            ' Contains uses SalidaDetalle.Equals. A line with the same row number and movement as
            ' one already held is silently ignored.
            If _detalle.Contains(salidaDet) Then
                Exit Sub
            End If
            _detalle.Add(salidaDet)
        End Sub

        Public Sub GastoAnade(ByRef g As SalidaGasto)
            ' Equality is by IdSolicitud alone, so a second expense for the same request is
            ' ignored even if its other fields differ.
            If _gasto.Contains(g) Then
                Exit Sub
            End If
            _gasto.Add(g)
        End Sub

        Public Sub GastoRemueve(ByRef idSolicitud As String)
            Dim g As SalidaGasto
            ' Builds a probe with only IdSolicitud set. List.Remove drops the first entry whose
            ' IdSolicitud matches and does nothing if none matches.
            g = New SalidaGasto
            g.IdSolicitud = idSolicitud
            _gasto.Remove(g)
        End Sub
    End Class
End Namespace
