' Wraps the ccp stored procedures that read, save and delete the locations of a carta porte, using
' the connection helpers inherited from ConexionesCartaPorte. Every method follows the same
' sequence. CreaSP names the procedure first, and only then are input parameters bound on the
' inherited command Cm. Readers then call ObtenDataSet and return rows. Writers call
' AnadeParametrosSalida and ExecuteNonQuery, and ObtenSalida turns the outcome into a Boolean and
' a message. All methods of an instance work through that same Cm. UbicacionGuarda is the only
' method that also reads procedure-specific output parameters and writes them back to its caller.
Option Strict On
Imports System.Data.SqlClient

Namespace CreacionCartaPorte
Public Class UbicacionConexiones : Inherits ConexionesCartaPorte

  Public Sub New()
    MyBase.New()
  End Sub

  ''' <summary>
  ''' Returns only the first result table for the given key. If the procedure produces no result
  ''' set, Tables(0) throws instead of returning an empty table. The same holds for every method
  ''' here that indexes Tables(0).
  ''' </summary>
  Public Function DatosGeneralesCartaPorte(ByRef llaveCartaPorte As String) As DataTable
    CreaSP("ccp.CargaDatosGeneralesCartaPorte")
    Cm.Parameters.AddWithValue("@ParCadLlaveGeneradaCartaPorte", llaveCartaPorte)
    Cm.Parameters("@ParCadLlaveGeneradaCartaPorte").Direction = ParameterDirection.Input

    Return ObtenDataSet().Tables(0)

  End Function

  ''' <summary>
  ''' Returns the whole DataSet rather than one table, so the caller can read every result set the
  ''' filter procedure produces for this user, movement type, company and branch.
  ''' </summary>
  Public Function Filtros(ByRef usuario As String, ByRef tipoMovimiento As String, ByRef empresa As String, ByRef sucursal As String) As DataSet
    CreaSP("ccp.FiltrosBusquedaUsuario")
    Cm.Parameters.AddWithValue("@ParCadUsuario", usuario)
    Cm.Parameters("@ParCadUsuario").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadTipoMovimiento", tipoMovimiento)
    Cm.Parameters("@ParCadTipoMovimiento").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadEmpresa", empresa)
    Cm.Parameters("@ParCadEmpresa").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadSucursal", sucursal)
    Cm.Parameters("@ParCadSucursal").Direction = ParameterDirection.Input

    Return ObtenDataSet()

  End Function

  ''' <summary>
  ''' Saves one location and hands back what the database assigned. ubi.IdUbicacion is overwritten
  ''' with the output id, and the ByRef llaveCartaPorte and llaveTraslado receive the output keys.
  ''' Their incoming values are never sent; the keys actually sent are the ones on ubi.
  ''' </summary>
  Public Function UbicacionGuarda(ByRef ubi As Ubicacion, ByRef usuario As String, ByRef empresaEntorno As String, ByRef sucursalEntorno As String, ByRef llaveTraslado As String, ByRef llaveCartaPorte As String, ByRef msgSalida As String) As Boolean

    CreaSP("ccp.UbicacionGuarda")
    ' usuario, empresaEntorno and sucursalEntorno carry the session context. The location's own
    ' company and branch are sent separately below, as @ParCadEmpresa and @ParCadSucursal from
    ' ubi.
    Cm.Parameters.AddWithValue("@ParCadUsuario", usuario)
    Cm.Parameters("@ParCadUsuario").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadEmpresaEntorno", empresaEntorno)
    Cm.Parameters("@ParCadEmpresaEntorno").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadSucursalEntorno", sucursalEntorno)
    Cm.Parameters("@ParCadSucursalEntorno").Direction = ParameterDirection.Input

    Cm.Parameters.AddWithValue("@ParCadLlaveGeneradaTraslado", ubi.LlaveGeneradaTraslado)
    Cm.Parameters("@ParCadLlaveGeneradaTraslado").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadLlaveGeneradaCartaPorte", ubi.LlaveGeneradaCartaPorte)
    Cm.Parameters("@ParCadLlaveGeneradaCartaPorte").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadTipoUbicacion", ubi.TipoUbicacion)
    Cm.Parameters("@ParCadTipoUbicacion").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadIdUbicacion", ubi.IdUbicacion)
    Cm.Parameters("@ParCadIdUbicacion").Direction = ParameterDirection.Input
    ' Origin, destination and intermediate destination travel as three independent bits. Nothing
    ' in this method stops more than one of them from being true.
    Cm.Parameters.AddWithValue("@ParBitEsOrigen", ubi.EsOrigen)
    Cm.Parameters("@ParBitEsOrigen").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParBitEsDestino", ubi.EsDestino)
    Cm.Parameters("@ParBitEsDestino").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParBitEsDestinointermedio", ubi.EsDestinoIntermedio)
    Cm.Parameters("@ParBitEsDestinointermedio").Direction = ParameterDirection.Input

    ' The person-type and foreign flags are likewise independent bits. RFC, NumRegIdTrib and the
    ' name fields are sent regardless of which flag is set.
    Cm.Parameters.AddWithValue("@ParBitPersonaFisica", ubi.EsPersonaFisica)
    Cm.Parameters("@ParBitPersonaFisica").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParBitPersonaMoral", ubi.EsPersonaMoral)
    Cm.Parameters("@ParBitPersonaMoral").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParBitExtranjero", ubi.EsExtranjero)
    Cm.Parameters("@ParBitExtranjero").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadRfc", ubi.Rfc)
    Cm.Parameters("@ParCadRfc").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadNumRegIdTrib", ubi.NumRegIdTrib)
    Cm.Parameters("@ParCadNumRegIdTrib").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadNombreRazonSocial", ubi.NombreRazonSocial)
    Cm.Parameters("@ParCadNombreRazonSocial").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadApPaterno", ubi.ApellidoPaterno)
    Cm.Parameters("@ParCadApPaterno").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadApMaterno", ubi.ApellidoMaterno)
    Cm.Parameters("@ParCadApMaterno").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadCodigoPostalResidenciaFiscal", ubi.CodigoPostalResidenciaFiscal)
    Cm.Parameters("@ParCadCodigoPostalResidenciaFiscal").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadResidenciaFiscal", ubi.ResidenciaFiscal)
    Cm.Parameters("@ParCadResidenciaFiscal").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadRegimenFiscal", ubi.RegimenFiscal)
    Cm.Parameters("@ParCadRegimenFiscal").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParDatFechaSalidaLlegada", ubi.FechaSalidaLlegada)
    Cm.Parameters("@ParDatFechaSalidaLlegada").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadHoraSalidaLlegada", ubi.HoraSalidaLlegada)
    Cm.Parameters("@ParCadHoraSalidaLlegada").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParNumDistanciaRecorrida", ubi.DistanciaRecorrida)
    Cm.Parameters("@ParNumDistanciaRecorrida").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParBitTerritorioExtranjero", ubi.EsTerritorioExtranjero)
    Cm.Parameters("@ParBitTerritorioExtranjero").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParBitTerritorioNacional", ubi.EsTerritorioNacional)
    Cm.Parameters("@ParBitTerritorioNacional").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParBitEsCliente", ubi.EsCliente)
    Cm.Parameters("@ParBitEsCliente").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParBitEsSucursal", ubi.EsSucursal)
    Cm.Parameters("@ParBitEsSucursal").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParBitEsPersonalizado", ubi.EsPersonalizado)
    Cm.Parameters("@ParBitEsPersonalizado").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadEmpresa", ubi.IdEmpresa)
    Cm.Parameters("@ParCadEmpresa").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadSucursal", ubi.IdSucursal)
    Cm.Parameters("@ParCadSucursal").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParIntIdCliente", ubi.IdCliente)
    Cm.Parameters("@ParIntIdCliente").Direction = ParameterDirection.Input

    Cm.Parameters.AddWithValue("@ParCadCalle", ubi.Calle)
    Cm.Parameters("@ParCadCalle").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadNumExt", ubi.NumExt)
    Cm.Parameters("@ParCadNumExt").Direction = ParameterDirection.Input
    ' Each address number is sent together with its matching no-number flag, so the procedure
    ' receives both even when the flag is set.
    Cm.Parameters.AddWithValue("@ParBitSinNumExt", ubi.SinNumExt)
    Cm.Parameters("@ParBitSinNumExt").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadNumInt", ubi.NumInt)
    Cm.Parameters("@ParCadNumInt").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParBitSinNumInt", ubi.SinNumInt)
    Cm.Parameters("@ParBitSinNumInt").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadColonia", ubi.Colonia)
    Cm.Parameters("@ParCadColonia").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadLocalidad", ubi.Localidad)
    Cm.Parameters("@ParCadLocalidad").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadMunicipio", ubi.Municipio)
    Cm.Parameters("@ParCadMunicipio").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadEstado", ubi.Estado)
    Cm.Parameters("@ParCadEstado").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadPais", ubi.Pais)
    Cm.Parameters("@ParCadPais").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadReferencia", ubi.Referencia)
    Cm.Parameters("@ParCadReferencia").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadCodigoPostal", ubi.CodigoPostal)
    Cm.Parameters("@ParCadCodigoPostal").Direction = ParameterDirection.Input

    '***Generacion de UUID
    Dim guid As String
    ' Builds a 36-character identifier. The hyphenated GUID text loses its first three characters
    ' and gets CCC in front. For example, 1a2b3c4d-... becomes CCCb3c4d-..., with the same length
    ' and hyphen positions as the GUID.
    guid = System.Guid.NewGuid.ToString()
    guid = guid.Remove(0, 3)
    guid = "CCC" & guid

    Cm.Parameters.AddWithValue("@ParCadGuid", guid)
    Cm.Parameters("@ParCadGuid").Direction = ParameterDirection.Input

    ' The returned location id is declared as NVarChar of 20 characters, and each key below as 30.
    ' These sizes bound the text the command receives back.
    Cm.Parameters.Add("@ParCadIdUbicacionOut", SqlDbType.NVarChar, 20)
    Cm.Parameters("@ParCadIdUbicacionOut").Direction = ParameterDirection.Output
    Cm.Parameters.Add("@ParCadLlaveCartaPorte", SqlDbType.NVarChar, 30)
    Cm.Parameters("@ParCadLlaveCartaPorte").Direction = ParameterDirection.Output
    Cm.Parameters.Add("@ParCadLlaveTraslado", SqlDbType.NVarChar, 30)
    Cm.Parameters("@ParCadLlaveTraslado").Direction = ParameterDirection.Output

    AnadeParametrosSalida()
    ' Output parameter values are populated only once ExecuteNonQuery has run, which is why they
    ' are read after this line and not before.
    Cm.ExecuteNonQuery()

    ' If the procedure leaves any of these outputs NULL, the value is DBNull, and CType to String
    ' throws InvalidCastException.
    ubi.IdUbicacion = CType(Cm.Parameters("@ParCadIdUbicacionOut").Value, String)
    llaveCartaPorte = CType(Cm.Parameters("@ParCadLlaveCartaPorte").Value, String)
    llaveTraslado = CType(Cm.Parameters("@ParCadLlaveTraslado").Value, String)

    ' msgSalida is handed to ObtenSalida, whose Boolean result becomes this method's result.
    Return (ObtenSalida(msgSalida))

  End Function

  Public Function UbicacionesActivas(ByRef llaveGeneradaCartaPorte As String) As DataTable
    CreaSP("ccp.CargaUbicacionesActivas")
    Cm.Parameters.AddWithValue("@ParCadLlaveCartaPorte", llaveGeneradaCartaPorte)
    Cm.Parameters("@ParCadLlaveCartaPorte").Direction = ParameterDirection.Input

    Return ObtenDataSet().Tables(0)

  End Function

  ''' <summary>
  ''' Loads address catalogue rows for the given user, address type, company and branch. The text in
  ''' sugerencia is passed through as a filter.
  ''' </summary>
  Public Function CatalogoDestinos(ByRef usuario As String, ByRef tipo As String, ByRef empresa As String,
                                   ByRef sucursal As String, ByRef sugerencia As String) As DataTable
    CreaSP("ccp.CatalogoDomicilios")
    Cm.Parameters.AddWithValue("@ParCadUsuario", usuario)
    Cm.Parameters("@ParCadUsuario").Direction = ParameterDirection.Input

    Cm.Parameters.AddWithValue("@ParCadTipoDomicilio", tipo)
    Cm.Parameters("@ParCadTipoDomicilio").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadEmpresa", empresa)
    Cm.Parameters("@ParCadEmpresa").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadSucursal", sucursal)
    Cm.Parameters("@ParCadSucursal").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadSugerencia", sugerencia)
    Cm.Parameters("@ParCadSugerencia").Direction = ParameterDirection.Input

    Return ObtenDataSet().Tables(0)

  End Function

  ''' <summary>
  ''' Loads one saved location, identified by its carta porte key and location id.
  ''' </summary>
  Public Function UbicacionCarga(ByRef llaveGeneradaCartaPorte As String, ByRef idUbicacion As String) As DataTable
    CreaSP("ccp.UbicacionCarga")
    Cm.Parameters.AddWithValue("@ParCadLlaveGeneradaCartaPorte", llaveGeneradaCartaPorte)
    Cm.Parameters("@ParCadLlaveGeneradaCartaPorte").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadIdUbicacion", idUbicacion)
    Cm.Parameters("@ParCadIdUbicacion").Direction = ParameterDirection.Input


    Return ObtenDataSet().Tables(0)

  End Function

  ''' <summary>
  ''' Deletes one location. Unlike UbicacionGuarda, it reads no procedure-specific outputs, only the
  ''' common result obtained through ObtenSalida.
  ''' </summary>
  Public Function UbicacionElimina(ByRef llaveGeneradaCartaPorte As String, ByRef idUbicacion As String, ByRef msgSalida As String) As Boolean
    CreaSP("ccp.UbicacionElimina")
    Cm.Parameters.AddWithValue("@ParCadLlaveGeneradaCartaPorte", llaveGeneradaCartaPorte)
    Cm.Parameters("@ParCadLlaveGeneradaCartaPorte").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadIdUbicacion", idUbicacion)
    Cm.Parameters("@ParCadIdUbicacion").Direction = ParameterDirection.Input

    AnadeParametrosSalida()
    Cm.ExecuteNonQuery()

    Return (ObtenSalida(msgSalida))

  End Function

  ''' <summary>
  ''' Returns the intermediate destinations recorded for the given carta porte.
  ''' </summary>
  Public Function UbicacionDestinosIntermedios(ByRef llaveGeneradaCartaPorte As String) As DataTable
    CreaSP("ccp.UbicacionDestinosIntermediosViaje")
    Cm.Parameters.AddWithValue("@ParCadLlaveGeneradaCartaPorte", llaveGeneradaCartaPorte)
    Cm.Parameters("@ParCadLlaveGeneradaCartaPorte").Direction = ParameterDirection.Input

    Return ObtenDataSet().Tables(0)

  End Function

  ''' <summary>
  ''' Returns the full DataSet for the current location id, leaving the caller to pick the tables it
  ''' needs.
  ''' </summary>
  Public Function UbicacionLimitesDestinoIntermedio(ByRef llaveGeneradaCartaPorte As String, ByRef idUbicacionActual As String) As DataSet
    CreaSP("ccp.UbicacionLimitesDestinoIntermedio")
    Cm.Parameters.AddWithValue("@ParCadLlaveGeneradaCartaPorte", llaveGeneradaCartaPorte)
    Cm.Parameters("@ParCadLlaveGeneradaCartaPorte").Direction = ParameterDirection.Input
    Cm.Parameters.AddWithValue("@ParCadIdUbicacionActual", idUbicacionActual)
    Cm.Parameters("@ParCadIdUbicacionActual").Direction = ParameterDirection.Input
    Return ObtenDataSet()
  End Function


End Class
End Namespace
