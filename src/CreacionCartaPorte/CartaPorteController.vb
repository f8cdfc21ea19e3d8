' Builds and loads the parts of a transport document (carta porte): its locations, goods, vehicle
' and operator. A controller instance holds two generated keys, and most methods scope their
' queries by the carta porte key. The constructors create the connection objects that every call
' delegates to. Load methods turn the first returned DataRow into a domain object, and save
' methods pass objects back and report text through msgSalida. Saving the first location is what
' fills the keys when the controller starts without them, so the key-scoped methods depend on that
' order.
Imports torreVio.CreacionCartaPorte.Validacion

Namespace CreacionCartaPorte
    Public Class CartaPorteController
        ''' <summary>
        ''' Location and goods most recently created or loaded by this controller, replaced on each
        ''' call that builds one.
        ''' </summary>
        Private _ubicacion As Ubicacion
        Private _mercancia As Mercancia
        Private _ubicacionConexiones As UbicacionConexiones
        Private _mercanciaConexiones As MercanciaConexiones
        Private _transporteConexiones As TransporteConexiones
        Private _operadorConexiones As OperadorConexiones
        Private _validacionConexiones As ValidacionConexiones
        ''' <summary>
        ''' Keys of the transfer and the carta porte; the carta porte key is what the goods,
        ''' vehicle, operator and location-index queries use.
        ''' </summary>
        Private _llaveGeneradaTraslado As String
        Private _llaveGeneradaCartaPorte As String

        'CONSTANTES PARA FILTROS DE UBICACIONES
        Public FILTRO_TIPO_MOVIMIENTO As Integer = 0
        ''' <summary>
        ''' Each value is a table index into the DataSet returned by Filtros, meant to be passed as
        ''' opcion to FiltrosUsuario; these are public fields, so callers can overwrite them.
        ''' </summary>
        Public FILTRO_EMPRESA As Integer = 1
        Public FILTRO_SUCURSAL As Integer = 2
        Public FILTRO_SUCURSALDESTINO_VENDEDOR As Integer = 3
        Public FILTRO_TIPO_DOMICILIO As Integer = 4
        Public FILTRO_VEHICULO As Integer = 5


        ''' <summary>
        ''' Starts with empty keys and no current location or goods, and creates the location,
        ''' validation, goods and operator connections.
        ''' </summary>
        Public Sub New()
            LlaveGeneradaCartaPorte = String.Empty
            LlaveGeneradaTraslado = String.Empty
            _ubicacion = Nothing
            _mercancia = Nothing
            _ubicacionConexiones = New UbicacionConexiones()
            _validacionConexiones = New ValidacionConexiones()
            _mercanciaConexiones = New MercanciaConexiones()
            _operadorConexiones = New OperadorConexiones()
        End Sub

        ''' <summary>
        ''' Chains to the parameterless constructor for the shared connections, then sets both keys
        ''' and also creates the transport connection that the vehicle methods use.
        ''' </summary>
        Public Sub New(ByVal llaveGeneradaTraslado As String, ByVal llaveGeneradaCartaPorte As String)
            Me.New()
            Me.LlaveGeneradaTraslado = llaveGeneradaTraslado
            Me.LlaveGeneradaCartaPorte = llaveGeneradaCartaPorte
            _transporteConexiones = New TransporteConexiones()
        End Sub

        Public Function ObtenDatosGenerales() As DataTable
            Return _ubicacionConexiones.DatosGeneralesCartaPorte(_llaveGeneradaCartaPorte)
        End Function

        ''' <summary>
        ''' Creates a blank location of the given type and keeps it as the current location before
        ''' returning it.
        ''' </summary>
        Public Function ObtenNuevaUbicacion(ByRef tipo As String)
            _ubicacion = New Ubicacion(tipo)
            Return _ubicacion
        End Function

        Public Function FiltrosUsuario(ByRef usuario As String, ByRef tipoMovimiento As String, ByRef empresa As String, ByRef sucursal As String, ByRef opcion As Integer) As DataTable
            ' Filtros returns several tables, and opcion picks one by position; an index past the
            ' last table throws.
            Return _ubicacionConexiones.Filtros(usuario, tipoMovimiento, empresa, sucursal).Tables(opcion)
        End Function

        Public Function DomiciliosCatalogo(ByRef usuario As String, ByRef tipo As String, ByRef empresa As String, ByRef sucursal As String, ByRef sugerencia As String) As DataTable
            Return _ubicacionConexiones.CatalogoDestinos(usuario, tipo, empresa, sucursal, sugerencia)
        End Function

        Public Function ObtenValidador(ByRef pestana As String) As IValidador
            Dim validador As IValidador = Nothing
            ' The tab's parameters are fetched before the tab is matched, so the query runs even
            ' for a tab name that matches no case.
            Dim parametros = _validacionConexiones.ObtneParametrosPestana(pestana)



            ' A tab other than the four listed leaves validador as Nothing, so callers receive
            ' Nothing rather than an exception.
            Select Case pestana
                Case "MERCANCIA"
                    validador = New ValidacionMercancia(parametros)
                Case "OPERADOR"
                    validador = New ValidacionOperador(parametros)
                Case "TRANSPORTE"
                    validador = New ValidadorTransporte(parametros)
                Case "UBICACION"
                    validador = New ValidadorUbicacion(parametros)
            End Select

            Return validador
        End Function

        Public Function GuardaUbicacion(ByRef ubicacion As Ubicacion, ByRef usuario As String, ByRef empresaEntorno As String, ByRef sucursalEntorno As String, ByRef msgSalida As String) As Boolean
            Dim llaveGeneradaTraslado As String = String.Empty
            Dim llaveGeneradaCartaPorte As String = String.Empty
            ' The connection layer returns the generated keys through the two ByRef locals,
            ' together with success and a message.
            Dim resultado As Boolean = _ubicacionConexiones.UbicacionGuarda(ubicacion, usuario, empresaEntorno, sucursalEntorno, llaveGeneradaTraslado, llaveGeneradaCartaPorte, msgSalida)

            ' Keys are adopted only when this controller has no transfer key yet and the save
            ' succeeded; for example, the first successful save of a new document sets both keys,
            ' and later saves keep the existing ones whatever the connection returns.
            If String.IsNullOrEmpty(Me.LlaveGeneradaTraslado) Then
                If resultado Then
                    Me.LlaveGeneradaTraslado = llaveGeneradaTraslado
                    Me.LlaveGeneradaCartaPorte = llaveGeneradaCartaPorte
                End If
            End If

            Return resultado
        End Function

        ''' <summary>
        ''' When idUbicacionActual is omitted it is passed as an empty string.
        ''' </summary>
        Public Function UbicacionLimites(ByRef llaveGeneradaCartaPorte As String, Optional ByRef idUbicacionActual As String = "") As DataSet
            Return _ubicacionConexiones.UbicacionLimitesDestinoIntermedio(llaveGeneradaCartaPorte, idUbicacionActual)
        End Function

        Public Function DestinosIntermedios() As DataTable
            Return _ubicacionConexiones.UbicacionDestinosIntermedios(_llaveGeneradaCartaPorte)
        End Function

        Public Function UbicacionElimina(ByRef idUbicacion As String, ByRef msgSalida As String) As Boolean
            ' Deletes by location id within the controller's own carta porte key, not a
            ' caller-supplied one.
            Return _ubicacionConexiones.UbicacionElimina(_llaveGeneradaCartaPorte, idUbicacion, msgSalida)
        End Function

        Public Function UbicacionCarga(ByRef llaveGeneradaCartaPorte As String, ByRef idUbicacion As String) As Ubicacion
            Dim tablaUbicacion As DataTable = _ubicacionConexiones.UbicacionCarga(llaveGeneradaCartaPorte, idUbicacion)
            Dim datosUbicacion As DataRow = Nothing

            ' An empty result throws; when several rows come back only the first is used.
            If tablaUbicacion.Rows.Count = 0 Then
                Throw New Exception("No se localizó la ubicación seleccionada")
            Else
                datosUbicacion = tablaUbicacion.Rows(0)
            End If

            Dim tipo As String = datosUbicacion.Item("TipoUbicacion").ToString
            ' The type read from the row decides how the location is constructed, and the new
            ' object replaces the current location.
            _ubicacion = New Ubicacion(tipo)

            _ubicacion.LlaveGeneradaCartaPorte = datosUbicacion.Item("LlaveGeneradaCartaPorte").ToString
            _ubicacion.IdUbicacion = datosUbicacion.Item("IDUbicacion").ToString
            ' CType on the raw item expects a Boolean-convertible value, while the next two flags
            ' convert through ToString, which accepts text such as "True" or "False".
            _ubicacion.EsPersonaFisica = CType(datosUbicacion.Item("EsPersonaFisica"), Boolean)
            _ubicacion.EsPersonaMoral = CType(datosUbicacion.Item("EsPersonaMoral").ToString, Boolean)
            _ubicacion.EsExtranjero = CType(datosUbicacion.Item("EsExtranjero").ToString, Boolean)
            _ubicacion.Rfc = datosUbicacion.Item("Rfc").ToString
            _ubicacion.NombreRazonSocial = datosUbicacion.Item("NombreRazonSocial").ToString
            _ubicacion.ApellidoPaterno = datosUbicacion.Item("ApellidoPaterno").ToString
            _ubicacion.ApellidoMaterno = datosUbicacion.Item("ApellidoMaterno").ToString
            _ubicacion.NumRegIdTrib = datosUbicacion.Item("NumRegIdTrib").ToString
            _ubicacion.CodigoPostalResidenciaFiscal = datosUbicacion.Item("CodigoPostalResidenciaFiscal").ToString
            _ubicacion.ResidenciaFiscal = datosUbicacion.Item("ResidenciaFiscal").ToString
            _ubicacion.RegimenFiscal = datosUbicacion.Item("RegimenFiscal").ToString
            ' CDate and Decimal.Parse follow the current culture, so a date or decimal stored as
            ' text must match its format.
            _ubicacion.FechaSalidaLlegada = CDate(datosUbicacion.Item("FechaSalidaLlegada"))
            _ubicacion.HoraSalidaLlegada = datosUbicacion.Item("HoraSalidaLlegada").ToString
            _ubicacion.DistanciaRecorrida = Decimal.Parse(datosUbicacion.Item("DistanciaRecorrida").ToString())
            _ubicacion.EsOrigen = CType(datosUbicacion.Item("EsOrigen"), Boolean)
            _ubicacion.EsDestinoIntermedio = CType(datosUbicacion.Item("EsDestinoIntermedio"), Boolean)
            _ubicacion.EsDestino = CType(datosUbicacion.Item("EsDestinoFinal"), Boolean)
            _ubicacion.EsTerritorioExtranjero = CType(datosUbicacion.Item("EsTerritorioExtranjero"), Boolean)
            _ubicacion.EsTerritorioNacional = CType(datosUbicacion.Item("EsTerritorioNacional"), Boolean)
            _ubicacion.EsCliente = CType(datosUbicacion.Item("EsCliente"), Boolean)
            _ubicacion.EsSucursal = CType(datosUbicacion.Item("EsSucursal"), Boolean)
            _ubicacion.EsPersonalizado = CType(datosUbicacion.Item("EsPersonalizado"), Boolean)
            _ubicacion.IdEmpresa = datosUbicacion.Item("IdEmpresa").ToString
            _ubicacion.IdSucursal = datosUbicacion.Item("IdSucursal").ToString
            ' CStr of the raw item feeds Integer.Parse, so IdCliente must hold a whole number.
            _ubicacion.IdCliente = Integer.Parse(CStr(datosUbicacion.Item("IdCliente")))
            _ubicacion.Calle = datosUbicacion.Item("Calle").ToString
            _ubicacion.SinNumExt = CType(datosUbicacion.Item("SinNumeroExterior"), Boolean)
            _ubicacion.NumExt = datosUbicacion.Item("NumeroExterior").ToString
            _ubicacion.SinNumInt = CType(datosUbicacion.Item("SinNumeroInterior"), Boolean)
            _ubicacion.NumInt = datosUbicacion.Item("NumeroInterior").ToString
            _ubicacion.Colonia = datosUbicacion.Item("Colonia").ToString
            _ubicacion.Localidad = datosUbicacion.Item("Localidad").ToString
            _ubicacion.Municipio = datosUbicacion.Item("Municipio").ToString
            _ubicacion.Estado = datosUbicacion.Item("Estado").ToString
            _ubicacion.Pais = datosUbicacion.Item("Pais").ToString
            _ubicacion.Referencia = datosUbicacion.Item("Referencia").ToString
            _ubicacion.CodigoPostal = datosUbicacion.Item("CodigoPostal").ToString

            Return _ubicacion
        End Function

        Public Function MercanciasMovimiento() As DataTable
            Return _mercanciaConexiones.MercanciasIncluidas(_llaveGeneradaCartaPorte)
        End Function

        Public Function MercanciaElimina(ByRef id As Long, ByRef msgSalida As String) As Boolean
            Return _mercanciaConexiones.MercanciaElimina(id, msgSalida)
        End Function

        Public Function MercanciaDetalle(ByRef numeroInterno As Long) As Mercancia
            ' The goods are first created with the controller's key, which the key read from the
            ' row then overwrites.
            _mercancia = New Mercancia(_llaveGeneradaCartaPorte)
            Dim mercancia As DataTable = _mercanciaConexiones.MercanciasDetalle(numeroInterno)

            ' A missing item throws instead of returning an empty object.
            If mercancia.Rows.Count = 0 Then
                Throw New Exception("Mercancía no encontrada. Vuelva a intentarlo o contacte a sistemas")
            End If

            Dim datosMercancia As DataRow = mercancia.Rows(0)

            _mercancia.LlaveGeneradaCartaPorte = datosMercancia.Item("LlaveGeneradaCartaPorte").ToString
            _mercancia.IdInterno = numeroInterno
            _mercancia.EsArticuloEmpresa = CType(datosMercancia.Item("EsArticuloInterno"), Boolean)
            _mercancia.ClaveProdServ = datosMercancia.Item("CadProdServ").ToString
            _mercancia.DescripcionFamiliaSat = datosMercancia.Item("DescripcionFamiliaSat").ToString
            _mercancia.IdEmpresa = datosMercancia.Item("IdEmpresa").ToString
            _mercancia.Articulo = datosMercancia.Item("Articulo").ToString
            _mercancia.DescripcionArticulo = datosMercancia.Item("DescripcionInterna").ToString
            _mercancia.Cantidad = Decimal.Parse(CStr(datosMercancia.Item("Cantidad")))
            _mercancia.ClaveUnidad = datosMercancia.Item("ClaveUnidad").ToString
            _mercancia.Unidad = datosMercancia.Item("Unidad").ToString
            _mercancia.Dimensiones = datosMercancia.Item("Dimensiones").ToString
            _mercancia.EsPulgadas = CType(datosMercancia.Item("EsPulgadas"), Boolean)
            _mercancia.EsCentimetros = CType(datosMercancia.Item("EsCentimetros"), Boolean)
            _mercancia.RequiereNodoMaterialPeligroso = CType(datosMercancia.Item("RequiereNodoMaterialPeligroso"), Boolean)
            _mercancia.MaterialPeligroso = CType(datosMercancia.Item("MaterialPeligroso"), Boolean)
            _mercancia.CveMaterialPeligroso = datosMercancia.Item("CveMaterialPeligroso").ToString
            _mercancia.DescMaterialPeligroso = datosMercancia.Item("MaterialPeligroso").ToString
            _mercancia.CveEmbalaje = datosMercancia.Item("Embalaje").ToString
            _mercancia.DescEmbalaje = datosMercancia.Item("DescripcionEmbalaje").ToString
            ' Weight and value are parsed from text with the current culture, so a value like
            ' "12.5" depends on the decimal separator in use.
            _mercancia.Peso = Decimal.Parse(CStr(datosMercancia.Item("PesoEnKg")))
            _mercancia.Valor = CDec(Decimal.Parse(CStr(datosMercancia.Item("ValorMercancia"))).ToString)
            _mercancia.Importada = CType(datosMercancia.Item("MercanciaImportada"), Boolean)
            _mercancia.FraccionArancelaria = datosMercancia.Item("FraccionArancelaria").ToString
            _mercancia.Pedimento = datosMercancia.Item("Pedimento").ToString

            Return _mercancia
        End Function

        Public Function MercanciaNueva() As Mercancia
            ' Creates blank goods tied to the current carta porte key and keeps them as the
            ' current goods.
            _mercancia = New Mercancia(_llaveGeneradaCartaPorte)
            Return _mercancia
        End Function

        Public Function MercanciaGuarda(ByRef m As Mercancia, ByRef msgSalida As String) As Boolean
            Return _mercanciaConexiones.MercanciaGuarda(m, msgSalida)
        End Function

        Public Function CatalogoArticulos(ByRef usuario As String, ByRef empresa As String, ByRef sugerenciaArticulo As String) As DataTable
            Return _mercanciaConexiones.ArticulosCatalogo(empresa, usuario, sugerenciaArticulo, sugerenciaArticulo)
        End Function

        ''' <summary>
        ''' Builds the two text columns, Cadena and Campo2, that both movement methods fill before
        ''' handing the table to the goods connection.
        ''' </summary>
        Private Function TablaMovimientos() As DataTable
            Dim dt As New DataTable
            Dim c1 As New DataColumn
            c1.DataType = GetType(String)
            c1.ColumnName = "Cadena"

            Dim c2 As New DataColumn
            c2.DataType = GetType(String)
            c2.ColumnName = "Campo2"

            dt.Columns.Add(c1)
            dt.Columns.Add(c2)

            Return dt
        End Function

        Public Function MovimientosParaImportar(ByRef usuario As String, ByRef tipoMovimiento As String, ByRef empresa As String, ByRef sucursal As String,
                                                ByRef filtroVariable As String, ByRef folio As String, ByRef fechaInicio As Date, ByRef fechaFin As Date,
                                                ByRef listaMovtos As List(Of String)) As DataTable

            ' Each selected string becomes one row with an empty Campo2; for example, a list of
            ' three entries gives three rows.
            Dim movtos As DataTable = TablaMovimientos()

            'generar la tabla de consulta de movimientos
            For Each fila As String In listaMovtos
                Dim nuevoReg As DataRow = movtos.NewRow
                nuevoReg.Item("Cadena") = fila
                nuevoReg.Item("Campo2") = String.Empty
                movtos.Rows.Add(nuevoReg)
            Next

            Return _mercanciaConexiones.MovimientosCatalogo(usuario, tipoMovimiento, empresa, sucursal, filtroVariable,
                                                            folio, fechaInicio, fechaFin, movtos)
        End Function

        Public Function MovimientosRealizarImportacion(ByRef listaMovtos As List(Of String), ByRef msgSalida As String) As Boolean
            Dim movtos As DataTable = TablaMovimientos()

            'generar la tabla de consulta de movimientos
            For Each fila As String In listaMovtos
                Dim nuevoReg As DataRow = movtos.NewRow
                ' Each entry must contain at least one semicolon: "A;B" gives Cadena "A" and
                ' Campo2 "B", any further fields are ignored, and an entry without a semicolon
                ' throws on the second index.
                Dim camposFila As String() = fila.Split(";"c)
                nuevoReg.Item("Cadena") = camposFila(0)
                nuevoReg.Item("Campo2") = camposFila(1)
                movtos.Rows.Add(nuevoReg)
            Next

            ' The import is tied to the controller's carta porte key.
            Return _mercanciaConexiones.MovimientosImportar(_llaveGeneradaCartaPorte, movtos, msgSalida)
        End Function

        Public Function VehiculosCatalogo(ByRef usuario As String, ByRef empresa As String, ByRef marca As String, ByRef sugerencia As String) As DataTable
            Return _transporteConexiones.Catalogo(usuario, empresa, marca, sugerencia)
        End Function


        Public Function ObtenerTotalMercanciasPeligrosas() As Integer
            Dim tablaMercancias As DataTable = _transporteConexiones.ObtenerTotalMercanciasPeligrosas(_llaveGeneradaCartaPorte)

            ' Reads the first column of the first row as a whole number; an empty result or
            ' non-numeric value throws.
            Return Integer.Parse(CStr(tablaMercancias.Rows(0).Item(0)))
        End Function

        Public Function ObtenerDatosVehiculo() As Transporte
            ' The transport object starts with the carta porte key, so when no row exists the
            ' caller receives it with only the key set.
            Dim datosTransporte As New Transporte(_llaveGeneradaCartaPorte)
            Dim tablaDatosTransporte As DataTable = _transporteConexiones.ObtenerDatosTransporte(_llaveGeneradaCartaPorte)

            If tablaDatosTransporte.Rows.Count > 0 Then
                Dim datosTablaTransporte As DataRow = tablaDatosTransporte.Rows(0)
                datosTransporte.PermSct = datosTablaTransporte.Item("PermSCT").ToString
                datosTransporte.NumPermisoSct = datosTablaTransporte.Item("NumPermisoSCT").ToString
                datosTransporte.ConfigVehicular = datosTablaTransporte.Item("ConfigVehicular").ToString
                datosTransporte.Placa = datosTablaTransporte.Item("PlacaVM").ToString
                datosTransporte.AnioModelo = datosTablaTransporte.Item("AnioModelo").ToString
                datosTransporte.Aseguradora = datosTablaTransporte.Item("AseguraRespCivil").ToString
                datosTransporte.Poliza = datosTablaTransporte.Item("PolizaRespCivil").ToString
                datosTransporte.AseguradoraMedAmbiente = datosTablaTransporte.Item("AseguraMedioAmbiente").ToString
                datosTransporte.PolizaMedAmbiente = datosTablaTransporte.Item("PolizaMedAmbiente").ToString
                datosTransporte.AseguradoraCarga = datosTablaTransporte.Item("AseguraCarga").ToString
                datosTransporte.PolizaCarga = datosTablaTransporte.Item("PolizaCarga").ToString
                ' These fields are converted through text, so the flags must read as "True" or
                ' "False" and the amounts must parse as decimals.
                datosTransporte.PrimaSeguro = Decimal.Parse(CStr(datosTablaTransporte.Item("PrimaSeguro")))
                datosTransporte.TieneRemolque1 = Boolean.Parse(CStr(datosTablaTransporte.Item("Remolque1")))
                datosTransporte.TieneRemolque2 = Boolean.Parse(CStr(datosTablaTransporte.Item("Remolque2")))
                datosTransporte.PesoVehicular = Decimal.Parse(CStr(datosTablaTransporte.Item("pesoVehicular")))
                datosTransporte.LogisticaInversa = Boolean.Parse(CStr(datosTablaTransporte.Item("LogisticaInversa")))

                ' Trailer subtype and plate are read only when that trailer flag is true;
                ' otherwise they are set to empty so no stale values remain.
                If datosTransporte.TieneRemolque1 Then
                    datosTransporte.SubTipoRem1 = datosTablaTransporte.Item("SubTipoRem1").ToString
                    datosTransporte.Placa1 = datosTablaTransporte.Item("Placa1").ToString
                Else
                    datosTransporte.SubTipoRem1 = String.Empty
                    datosTransporte.Placa1 = String.Empty
                End If

                If datosTransporte.TieneRemolque2 Then
                    datosTransporte.SubTipoRem2 = datosTablaTransporte.Item("SubTipoRem2").ToString
                    datosTransporte.Placa2 = datosTablaTransporte.Item("Placa2").ToString
                Else
                    datosTransporte.SubTipoRem2 = String.Empty
                    datosTransporte.Placa2 = String.Empty
                End If
            End If

            Return datosTransporte
        End Function

        Public Function VehiculoGuarda(ByRef t As Transporte, ByRef msgSalida As String) As Boolean
            Return _transporteConexiones.GuardaDatosVehiculo(t, msgSalida)
        End Function

        Public Function ObtenCaracteresInvalidosMercancia() As String
            Dim caracteresInvalidos As String = String.Empty
            ' Reads the goods tab parameters and searches them by their clave column.
            Dim parametrosMercancia As DataTable = _validacionConexiones.ObtneParametrosPestana("MERCANCIA")

            For Each parametro As DataRow In parametrosMercancia.Rows
                ' Returns the valor of the first parameter with this key; if none matches, the
                ' empty string is returned.
                If parametro.Item("clave").ToString.Equals("REGEXP_CARACTERES_NOVALIDOS") Then
                    Return parametro.Item("valor").ToString()
                End If
            Next

            Return caracteresInvalidos
        End Function

        Public Function OperadorGuarda(ByRef operador As Operador, ByRef msgSalida As String) As Boolean
            Return _operadorConexiones.OperadorGuarda(operador, msgSalida)
        End Function

        Public Function OperadorCarga() As Operador
            Dim tablaOperador As DataTable = _operadorConexiones.OperadorCarga(_llaveGeneradaCartaPorte)
            ' The operator starts with the carta porte key; with no row it is returned with only
            ' that key.
            Dim operador As New Operador(_llaveGeneradaCartaPorte)

            If tablaOperador.Rows.Count > 0 Then
                Dim datosOperadorBD As DataRow = tablaOperador.Rows(0)
                operador.TipoFigura = datosOperadorBD.Item("TipoFigura").ToString
                operador.Rfc = datosOperadorBD.Item("RfcFiguraTransporte").ToString
                operador.NumLicencia = datosOperadorBD.Item("NumLicencia").ToString
                ' These flags are converted through text and must read as "True" or "False".
                operador.EsTransportistaExtranjero = Boolean.Parse(CStr(datosOperadorBD.Item("EsTransportistaExtranjero")))
                operador.EsTransportistaNacional = Boolean.Parse(CStr(datosOperadorBD.Item("EsTransportistaNacional")))
                operador.NumRegIdTrib = datosOperadorBD.Item("NumRegIdTribTransportista").ToString
                operador.Nombre = datosOperadorBD.Item("Nombre").ToString
                operador.ApPaterno = datosOperadorBD.Item("ApPaterno").ToString
                operador.ApMaterno = datosOperadorBD.Item("ApMaterno").ToString
                operador.ResidenciaFiscal = datosOperadorBD.Item("ResidenciaFiscalFigura").ToString
                operador.Calle = datosOperadorBD.Item("Calle").ToString
                operador.NumExt = datosOperadorBD.Item("NumeroExterior").ToString
                operador.NumInt = datosOperadorBD.Item("NumeroInterior").ToString
                operador.SinNumInt = Boolean.Parse(CStr(datosOperadorBD.Item("SinNumeroInterior")))
                operador.SinNumExt = Boolean.Parse(CStr(datosOperadorBD.Item("SinNumeroExterior")))
                operador.Pais = datosOperadorBD.Item("Pais").ToString
                operador.Estado = datosOperadorBD.Item("Estado").ToString
                operador.Municipio = datosOperadorBD.Item("Municipio").ToString
                operador.Localidad = datosOperadorBD.Item("Localidad").ToString
                operador.Colonia = datosOperadorBD.Item("Colonia").ToString
                operador.CodigoPostal = datosOperadorBD.Item("CodigoPostal").ToString
                operador.Referencia = datosOperadorBD.Item("Referencia").ToString
                Dim partes As String = String.Empty
                partes = datosOperadorBD.Item("PartesTransporte").ToString

                ' Parts are added only when the value contains a semicolon: "A;B" adds "A" and
                ' "B", "A;" adds "A" and an empty part, and "A" alone adds nothing.
                If partes.Contains(";") Then
                    Dim partesDesc As String() = partes.Split(";"c)
                    For Each p As String In partesDesc
                        operador.AnadeParteTransporte(p)
                    Next
                End If

            End If

            Return operador
        End Function

        Public Function ObtenCatalogoOperador(ByRef usuario As String, ByRef empresa As String, ByRef sucursal As String, ByRef sugerencia As String) As DataTable
            Return _operadorConexiones.OperadorCatalogo(usuario, empresa, sucursal, sugerencia)
        End Function

        Public Function ObtenIndiceUbicaciones() As DataTable
            ' Lists the locations of the controller's current carta porte.
            Return _ubicacionConexiones.UbicacionesActivas(_llaveGeneradaCartaPorte)
        End Function

        Public Property LlaveGeneradaTraslado As String
            Get
                Return _llaveGeneradaTraslado
            End Get
            Set(value As String)
                _llaveGeneradaTraslado = value
            End Set
        End Property

        ''' <summary>
        ''' Changing this key redirects every method that queries by the carta porte key.
        ''' </summary>
        Public Property LlaveGeneradaCartaPorte As String
            Get
                Return _llaveGeneradaCartaPorte
            End Get
            Set(value As String)
                _llaveGeneradaCartaPorte = value
            End Set
        End Property
    End Class
End Namespace
