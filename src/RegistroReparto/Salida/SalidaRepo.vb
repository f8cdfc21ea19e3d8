' Wraps stored procedures in the regrep schema for vehicle departures (salidas), seller delivery
' departures, their expenses, invoice details and delay reasons. Results come back as DataSets,
' DataTables, Booleans or loaded Salida and SalidaGasto objects. Every method follows the same
' sequence on the inherited command Cm: CreaSP names the procedure, AnadeParametroInput and
' AnadeParametroOutput attach values, then the command runs and outputs are read. Because Cm is
' shared class state, each method reads its outputs after execution and before any other call to
' CreaSP. Write operations add the message and success outputs with AnadeParametrosSalida and
' report through a ByRef message plus a Boolean result.
Option Explicit On
Imports torreVio.RegistroReparto.Reparto.Helpers
Namespace RegistroReparto.Salida
Public Class SalidaRepo
    Inherits RegRepConexiones

    Public Function SalidaCrea(ByRef idSolicitud As String, ByRef usuario As String, ByRef msgSalida As String) As Boolean
        CreaSP("regrep.SalidaCrea")
        AnadeParametroInput("@ParCadIdSolicitud", idSolicitud)
        AnadeParametroInput("@ParCadUsuario", usuario)
        AnadeParametrosSalida()
        Cm.ExecuteNonQuery()
        msgSalida = Cm.Parameters("@ParCadMsg").Value.ToString
        Return Cm.Parameters("@ParBitOpExitosa").Value
    End Function
    ''' <summary>
    ''' Returns the whole DataSet, so callers pick the filter lists for the company and user by
    ''' table index.
    ''' </summary>
    Public Function SalidaFiltros(ByRef empresa As String, ByRef usuario As String) As DataSet
        CreaSP("regrep.SalidaFiltros")
        AnadeParametroInput("@ParCadEmpresa", empresa)
        AnadeParametroInput("@ParCadUsuario", usuario)
        Return ObtenDataSet()
    End Function

    ''' <summary>
    ''' Both dates are always sent, and busquedaFechas travels beside them as a separate bit. A
    ''' caller therefore supplies some date even when busquedaFechas is False. Only the first result
    ''' table is returned.
    ''' </summary>
    Public Function SalidaAbc(ByRef empresa As String, ByRef sucursal As String, ByRef operador As Integer, ByRef vehiculo As Integer,
                              ByRef busquedaFechas As Boolean, ByRef fechaInicio As Date, ByRef fechaFin As Date, ByRef factura As String, ByRef usuario As String) As DataTable
        CreaSP("regrep.SalidaAbc")
        AnadeParametroInput("@ParCadEmpresa", empresa)
        AnadeParametroInput("@ParCadSucursal", sucursal)
        AnadeParametroInput("@ParIntOperador", operador)
        AnadeParametroInput("@ParIntVehiculo", vehiculo)
        AnadeParametroInput("@ParBitBusquedaFechas", busquedaFechas)
        AnadeParametroInput("@ParDatFechaInicio", fechaInicio)
        AnadeParametroInput("@ParDatFechaFin", fechaFin)
        AnadeParametroInput("@ParCadFactura", factura)
        AnadeParametroInput("@ParCadUsuario", usuario)
        Return ObtenDataSet.Tables(0)
    End Function

    ''' <summary>
    ''' Reopens a departure. The message and the success flag come back through EjecutaObtenSalida,
    ''' which receives msgSalida by reference.
    ''' </summary>
    Public Function SalidaReabre(ByRef idSalida As String, ByRef usuario As String, ByRef msgSalida As String) As Boolean
        CreaSP("regrep.SalidaReabre")
        AnadeParametroInput("@ParCadIdSalida", idSalida)
        AnadeParametroInput("@ParCadUsuario", usuario)
        AnadeParametrosSalida()
        Return EjecutaObtenSalida(msgSalida)
    End Function

    ''' <summary>
    ''' Unlike sucursal, fecha is passed ByVal. Only the first result table is returned.
    ''' </summary>
    Public Function EntregasVendedorCarga(ByRef sucursal As String, fecha As Date) As DataTable
        CreaSP("regrep.EntregaVendedorCarga")
        AnadeParametroInput("@ParDatFecha", fecha)
        AnadeParametroInput("@ParCadSucursal", sucursal)
        Return ObtenDataSet.Tables(0)
    End Function

    ''' <summary>
    ''' Returns every table the procedure produces, for the branch and seller filter lists.
    ''' </summary>
    Public Function EntregaVendedorFiltros(ByRef sucursal As String, ByRef vendedor As String) As DataSet
        CreaSP("regrep.EntregaVendedorFiltros")
        AnadeParametroInput("@ParCadSucursal", sucursal)
        AnadeParametroInput("@ParCadVendedor", vendedor)
        Return ObtenDataSet()
    End Function

    Public Function EntregaVendedorCreaSalida(ByRef sucursal As String, ByRef fecha As Date, ByRef horaSalida As String, ByRef idVendedor As String,
                                               ByRef idVehiculo As Integer, ByRef kmInicial As Decimal, ByRef usuario As String, ByRef dt As DataTable, ByRef msgSalida As String) As Boolean
        CreaSP("regrep.EntregaVendedorCreaSalida")
        AnadeParametroInput("@ParCadSucursal", sucursal)
        AnadeParametroInput("@ParDatFechaSalida", fecha)
        AnadeParametroInput("@ParCadHoraSalida", horaSalida)
        ' Trim removes leading and trailing spaces from the seller id, so " V12 " is sent as
        ' "V12". The other strings are sent exactly as given.
        AnadeParametroInput("@ParCadIdVendedor", Trim(idVendedor))
        AnadeParametroInput("@ParIntIdVehiculo", idVehiculo)
        AnadeParametroInput("@ParNumKmInicial", kmInicial)
        AnadeParametroInput("@ParCadUsuario", usuario)
        ' The caller's DataTable is passed whole as the movements table, so its column layout is
        ' set by the caller.
        AnadeParametroInput("@ParTabMovimientos", dt)
        AnadeParametrosSalida()
        Return EjecutaObtenSalida(msgSalida)
    End Function

    ''' <summary>
    ''' Reads the vehicle's kilometre reading from a decimal output parameter declared with size 5.
    ''' Decimal.Parse then converts the returned value into the result.
    ''' </summary>
    Public Function VehiculoKilometraje(ByVal idVehiculo As Integer) As Decimal
        CreaSP("regrep.VehiculosKilometraje")
        AnadeParametroInput("@ParIntVehiculo", idVehiculo)
        AnadeParametroOutput("@ParNumKm", SqlDbType.Decimal, 5)
        Cm.ExecuteNonQuery()
        Return Decimal.Parse(Cm.Parameters("@ParNumKm").Value)
    End Function

    ''' <summary>
    ''' Returns the departure's GeoJSON as text, taken from an NVarChar output declared with size
    ''' 65000.
    ''' </summary>
    Public Function SalidaGeoJson(ByRef idSalida As String) As String
        CreaSP("regrep.SalidaObtenGeoJson")
        AnadeParametroInput("@ParCadSalida", idSalida)
        AnadeParametroOutput("@ParCadGeoJson", SqlDbType.NVarChar, 65000)
        Cm.ExecuteNonQuery()
        Return Cm.Parameters("@ParCadGeoJson").Value.ToString
    End Function
    ''' <summary>
    ''' The procedure must return three tables in a fixed order: the departure header, extra info,
    ''' then expenses. Only the first header row is used.
    ''' </summary>
    Public Function SalidaCarga(ByRef idSalida As String) As Salida
        CreaSP("regrep.SalidaCarga")
        AnadeParametroInput("@ParCadIdSalida", idSalida)
        Dim dtSalida As DataTable
        Dim dtInfo As DataTable
        Dim dtGastos As DataTable
        With ObtenDataSet()
            dtSalida = .Tables(0)
            dtInfo = .Tables(1)
            dtGastos = .Tables(2)
        End With
        Dim rowSalida As DataRow = Nothing
        If dtSalida.Rows.Count = 0 Then
            ' An empty header table stops the load with the message looked up under CARGA_SALIDA,
            ' so callers never receive a half-filled Salida.
            Throw New Exception(Mensajes.ObtenerMensaje("CARGA_SALIDA"))
        Else
            rowSalida = dtSalida.Rows(0)
        End If
        Dim r As New Salida
        r.IdSalida = rowSalida("idSalida").ToString()
        r.Folio = rowSalida("folio").ToString
        r.IdEmpresa = rowSalida("idEmpresa").ToString()
        r.Sucursal = rowSalida("sucursal").ToString()
        ' Date.Parse, Integer.Parse, Decimal.Parse and Boolean.Parse receive column values
        ' converted implicitly to text. Each of these columns must therefore hold text those
        ' parsers accept.
        r.FechaSalida = Date.Parse(rowSalida("fechaSalida"))
        r.HoraSalida = rowSalida("horaSalida").ToString()
        r.FechaLlegada = Date.Parse(rowSalida("fechaLlegada"))
        r.HoraLlegada = rowSalida("horaLlegada").ToString()
        r.IdVehiculo = Integer.Parse(rowSalida("idVehiculo"))
        r.DescripcionVehiculo = rowSalida("descripcionVehiculo").ToString()
        r.IdEmpleado = Integer.Parse(rowSalida("idEmpleadoChofer"))
        r.DescripcionEmpleado = rowSalida("chofer").ToString()
        r.KmPrevio = Decimal.Parse(rowSalida("kmPrevio"))
        r.KmFinal = Decimal.Parse(rowSalida("kmFinal"))
        r.OcurreSalida = Boolean.Parse(rowSalida("ocurreSalida"))
        ' OcurreRetorno is loaded from the salidaConcluida column, and SalidaGuarda sends it back
        ' as @ParBitSalidaConcluida, so both names carry the same flag.
        r.OcurreRetorno = Boolean.Parse(rowSalida("salidaConcluida"))
        r.Fum = Date.Parse(rowSalida("Fum"))
        r.Usuario = rowSalida("usuario").ToString()
        r.UsoPedidoGasolina = Boolean.Parse(rowSalida("tienePedido"))
        r.Pedido = rowSalida("pedido").ToString()
        ' The info table is stored as returned, without mapping its rows to objects.
        r.DtInfo = dtInfo
        ' Carga los gastos asociados a la salida
        Dim rowGasto As DataRow = Nothing
        ' With no expense rows the loop runs from 0 to -1, which is zero times, so no expenses are
        ' added.
        For i As Integer = 0 To dtGastos.Rows.Count - 1
            rowGasto = dtGastos.Rows(i)
            Dim g As New SalidaGasto
            g.IdEmpresa = rowGasto("idEmpresa").ToString
            g.IdSucursal = rowGasto("idSucursal").ToString
            g.IdSolicitud = rowGasto("idSolicitud").ToString
            ' This result set names its columns idSolicitud and id_solicita, while the one read in
            ' CargaGasto uses solicitud and idSolicita. Each loader must keep its own column
            ' names.
            g.IdSolicita = Integer.Parse(rowGasto("id_solicita"))
            g.Solicita = rowGasto("solicita").ToString
            g.Fecha = Date.Parse(rowGasto("fecha"))
            g.Concepto = rowGasto("concepto").ToString
            r.GastoAnade(g)
        Next
        Return r
    End Function

    ''' <summary>
    ''' Returns the bit output as a Boolean through implicit conversion of the parameter value.
    ''' </summary>
    Public Function SalidaExisteRetrasoSinComentar(ByRef idSalida As String) As Boolean
        CreaSp("regrep.SalidaExisteRetrasoSinComentar")
        AnadeParametroInput("@ParCadSalida", idSalida)
        AnadeParametroOutput("@ParBitRetrasoSinComentar", SqlDbType.Bit, 1)
        Cm.ExecuteNonQuery()
        Return Cm.Parameters("@ParBitRetrasoSinComentar").Value
    End Function
    Public Function SalidaCargaMotivoRetraso(ByRef factura As String) As String
        CreaSp("regrep.SalidaCargaMotivoRetraso")
        AnadeParametroInput("@ParCadMovimiento", factura)
        AnadeParametroOutput("@ParCadMotivoRetraso", SqlDbType.NVarChar, 600)
        Cm.ExecuteNonQuery()
        Return Cm.Parameters("@ParCadMotivoRetraso").Value.ToString
    End Function

    Public Function SalidaGuardaMotivoRetraso(ByRef factura As String, ByRef motivoRetraso As String, ByRef msgSalida As String) As Boolean
        CreaSP("regrep.SalidaGuardaMotivoRetraso")
        AnadeParametroInput("@ParCadMovimiento", factura)
        AnadeParametroInput("@ParCadMotivoRetraso", motivoRetraso)
        AnadeParametrosSalida()
        Return EjecutaObtenSalida(msgSalida)
    End Function

    ''' <summary>
    ''' Sends the editable header fields and the linked expenses. FechaSalida, IdVehiculo,
    ''' IdEmpleado and Folio are not sent, so this save leaves them to other procedures such as
    ''' SalidaManualModifica.
    ''' </summary>
    Public Function SalidaGuarda(ByRef s As Salida, ByRef msgSalida As String) As Boolean
        CreaSP("regrep.SalidaGuarda")
        AnadeParametroInput("@ParCadIdSalida", s.IdSalida)
        AnadeParametroInput("@ParCadHoraSalida", s.HoraSalida)
        AnadeParametroInput("@ParDatFechaLlegada", s.FechaLlegada)
        AnadeParametroInput("@ParCadHoraLlegada", s.HoraLlegada)
        AnadeParametroInput("@ParNumKmPrevio", s.KmPrevio)
        AnadeParametroInput("@ParNumKmFinal", s.KmFinal)
        AnadeParametroInput("@ParBitOcurreSalida", s.OcurreSalida)
        AnadeParametroInput("@ParBitSalidaConcluida", s.OcurreRetorno)
        AnadeParametroInput("@ParBitUsoPedido", s.UsoPedidoGasolina)
        AnadeParametroInput("@ParCadPedido", s.Pedido)
        AnadeParametroInput("@ParDatFum", s.Fum)
        AnadeParametroInput("@ParCadUsuario", s.Usuario)
        ' Only the three identifying fields of each expense are sent; Solicita, Fecha and Concepto
        ' stay out. For example, two expenses yield a two-row table. With no expenses the loop
        ' runs zero times and an empty table is still passed.
        Dim dtGastos As DataTable = DataTableGastos()
        Dim rowGasto As DataRow = Nothing
        For i As Integer = 0 To s.Gastos.Count - 1
            Dim sGasto As SalidaGasto = s.Gastos(i)
            rowGasto = dtGastos.NewRow
            rowGasto("idEmpresa") = sGasto.IdEmpresa
            rowGasto("idSucursal") = sGasto.IdSucursal
            rowGasto("idSolicitud") = sGasto.IdSolicitud
            dtGastos.Rows.Add(rowGasto)
        Next
        AnadeParametroInput("@ParTabGastos", dtGastos)
        AnadeParametrosSalida()
        Return EjecutaObtenSalida(msgSalida)
    End Function
    Public Function SalidaCreaManual(ByRef s As Salida, ByRef idSalida As String, ByRef msgSalida As String) As Boolean
        CreaSP("regrep.SalidaCreaManual")
        AnadeParametroInput("@ParCadEmpresa", s.IdEmpresa)
        AnadeParametroInput("@ParCadSucursal", s.Sucursal)
        AnadeParametroInput("@ParIntOperador", s.IdEmpleado)
        AnadeParametroInput("@ParIntVehiculo", s.IdVehiculo)
        AnadeParametroInput("@ParCadHoraSalida", s.HoraSalida)
        AnadeParametroInput("@ParDatFechaSalida", s.FechaSalida)
        AnadeParametroInput("@ParDatFechaRegreso", s.FechaLlegada)
        AnadeParametroInput("@ParCadUsuario", s.Usuario)
        AnadeParametroOutput("@ParCadSalida", SqlDbType.NVarChar, 30)
        AnadeParametrosSalida()
        Dim r As Boolean = EjecutaObtenSalida(msgSalida)
        ' The id is read after execution and assigned to idSalida whatever the result r is. The
        ' Boolean must be checked before the id is trusted as a new departure.
        idSalida = Cm.Parameters("@ParCadSalida").Value.ToString
        Return r
    End Function
    ''' <summary>
    ''' Updates operator, vehicle, kilometres, dates and times, and passes modificaFacturas along
    ''' with the invoice list.
    ''' </summary>
    Public Function SalidaManualModifica(ByRef s As Salida, ByRef modificaFacturas As Boolean, ByRef msgSalida As String) As Boolean
        CreaSP("regrep.SalidaManualModifica")
        AnadeParametroInput("@ParCadSalida", s.IdSalida)
        AnadeParametroInput("@ParIntOperador", s.IdEmpleado)
        AnadeParametroInput("@ParIntVehiculo", s.IdVehiculo)
        AnadeParametroInput("@ParNumKmAntes", s.KmPrevio)
        AnadeParametroInput("@ParNumKmFinal", s.KmFinal)
        AnadeParametroInput("@ParDatFechaSalida", s.FechaSalida)
        AnadeParametroInput("@ParDatFechaRegreso", s.FechaLlegada)
        AnadeParametroInput("@ParCadHoraSalida", s.HoraSalida)
        AnadeParametroInput("@ParCadHoraRegreso", s.HoraLlegada)
        AnadeParametroInput("@ParBitModificaFacturas", modificaFacturas)
        Dim dtFacturas As DataTable = DataTableCadenas()
        Dim rowFactura As DataRow = Nothing
        ' Each detail's Movimiento becomes one row in the single cadena column. For example, three
        ' details send a three-row table.
        For Each m As SalidaDetalle In s.Detalle
            rowFactura = dtFacturas.NewRow
            rowFactura("cadena") = m.Movimiento
            dtFacturas.Rows.Add(rowFactura)
        Next
        AnadeParametroInput("@ParTabFacturas", dtFacturas)
        AnadeParametrosSalida()
        Return EjecutaObtenSalida(msgSalida)
    End Function

    ''' <summary>
    ''' Removes one invoice, identified by its movement, from the given departure.
    ''' </summary>
    Public Function SalidaManualEliminaFactura(ByRef salida As String, ByRef movimiento As String, ByRef msgSalida As String) As Boolean
        CreaSP("regrep.SalidaManualEliminaFactura")
        AnadeParametroInput("@ParCadSalida", salida)
        AnadeParametroInput("@ParCadMovimiento", movimiento)
        AnadeParametrosSalida()
        Return EjecutaObtenSalida(msgSalida)
    End Function

    ''' <summary>
    ''' Only the first result table is returned.
    ''' </summary>
    Public Function SalidaCargaDetalleFactura(ByRef idSalida As String) As DataTable
        CreaSP("regrep.SalidaCargaDetalleFactura")
        AnadeParametroInput("@ParCadIdSalida", idSalida)
        Return ObtenDataSet.Tables(0)
    End Function

    ''' <summary>
    ''' Returns the article rows for one invoice of the departure, from the first result table only.
    ''' </summary>
    Public Function SalidaCargaDetalleFacturaArticulos(ByRef idSalida As String, ByRef factura As String) As DataTable
        CreaSP("regrep.SalidaCargaDetalleFacturaArticulos")
        AnadeParametroInput("@ParCadIdSalida", idSalida)
        AnadeParametroInput("@ParCadFactura", factura)
        Return ObtenDataSet.Tables(0)
    End Function

    ''' <summary>
    ''' The quantities table is passed exactly as the caller built it, so its columns must match
    ''' what the procedure reads.
    ''' </summary>
    Public Function SalidaCargaDetalleFacturaArticulosModifica(ByRef idSalida As String, ByRef dtCantidades As DataTable, ByRef msgSalida As String) As Boolean
        CreaSP("regrep.SalidaCargaDetalleFacturaArticulosModifica")
        AnadeParametroInput("@ParCadIdSalida", idSalida)
        AnadeParametroInput("@ParTabArticulos", dtCantidades)
        AnadeParametrosSalida()
        Return EjecutaObtenSalida(msgSalida)
    End Function

    ''' <summary>
    ''' Returns the whole DataSet of expense filter lists for the company, branch and user.
    ''' </summary>
    Public Function GastoFiltro(ByRef empresa As String, ByRef sucursal As String, ByRef usuario As String) As DataSet
        CreaSP("regrep.GastosFiltros")
        AnadeParametroInput("@ParCadEmpresa", empresa)
        AnadeParametroInput("@ParCadSucursal", sucursal)
        AnadeParametroInput("@ParCadUsuario", usuario)
        Return ObtenDataSet()
    End Function

    ''' <summary>
    ''' idSolicita is sent as a String here, while SalidaGasto stores IdSolicita as an Integer.
    ''' </summary>
    Public Function GastoBusca(ByRef idEmpresa As String, ByRef idSucursal As String,
                               ByRef idSolicita As String, ByRef fechaInicio As Date, ByRef fechaFin As Date,
                               ByRef concepto As String, ByRef usuario As String) As DataTable
        CreaSP("regrep.GastosBusca")
        AnadeParametroInput("@ParCadIdEmpresa", idEmpresa)
        AnadeParametroInput("@ParCadSucursal", idSucursal)
        AnadeParametroInput("@ParCadIdSolicita", idSolicita)
        AnadeParametroInput("@ParDatFechaInicio", fechaInicio)
        AnadeParametroInput("@ParDatFechaFin", fechaFin)
        AnadeParametroInput("@ParCadConcepto", concepto)
        AnadeParametroInput("@ParCadUsuario", usuario)
        Return ObtenDataSet.Tables(0)
    End Function

    ''' <summary>
    ''' Loads one expense. An empty result stops the load with the message under CARGA_GASTO;
    ''' otherwise only the first row is mapped.
    ''' </summary>
    Public Function CargaGasto(ByRef idSolicitud As String) As SalidaGasto
        CreaSP("regrep.GastoCarga")
        AnadeParametroInput("@ParCadIdSolicitud", idSolicitud)
        Dim dt As DataTable = ObtenDataSet.Tables(0)
        Dim row As DataRow = Nothing
        If dt.Rows.Count = 0 Then
            Throw New Exception(Mensajes.ObtenerMensaje("CARGA_GASTO"))
        Else
            row = dt.Rows(0)
        End If
        Dim g As New SalidaGasto
        g.IdEmpresa = row("idEmpresa").ToString()
        g.IdSucursal = row("idSucursal").ToString()
        g.IdSolicitud = row("solicitud").ToString()
        g.IdSolicita = Integer.Parse(row("idSolicita"))
        g.Solicita = row("solicita").ToString()
        g.Fecha = Date.Parse(row("fecha"))
        g.Concepto = row("concepto").ToString()
        Return g
    End Function

    Private Function DataTableCadenas() As DataTable
        Dim dt As New DataTable
        With dt.Columns
            .Add("cadena", GetType(String))
        End With
        Return dt
    End Function

    ''' <summary>
    ''' Defines the columns idEmpresa, idSucursal and idSolicitud, in that order, which SalidaGuarda
    ''' fills by name for each expense.
    ''' </summary>
    Private Function DataTableGastos() As DataTable
        Dim dt As New DataTable
        With dt.Columns
            .Add("idEmpresa", GetType(String))
            .Add("idSucursal", GetType(String))
            .Add("idSolicitud", GetType(String))
        End With
        Return dt
    End Function

End Class
End Namespace
