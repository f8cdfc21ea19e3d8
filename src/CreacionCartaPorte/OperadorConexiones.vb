Namespace CreacionCartaPorte
''' <summary>
''' Data access for the operator of a waybill: procedures of the ccp schema.
''' </summary>
Public Class OperadorConexiones : Inherits ConexionesCartaPorte

  Public Sub New()
    MyBase.New()
  End Sub

  ''' <summary>
  ''' Only the first result table of ccp.OperadorCarga for the given key is returned. Any further
  ''' result sets are dropped.
  ''' </summary>
  Public Function OperadorCarga(ByRef llaveGeneradaCartaPorte As String) As DataTable
    CreaSP("ccp.OperadorCarga")
    AnadeParametroInput("@ParCadLlaveGeneradaCartaPorte", llaveGeneradaCartaPorte)

    Return ObtenDataSet().Tables(0)
  End Function

  ''' <summary>
  ''' All four values go to ccp.CatalogoOperadores unchanged. Any matching on sugerencia happens in
  ''' the procedure.
  ''' </summary>
  Public Function OperadorCatalogo(ByRef usuario As String, ByRef empresa As String, ByRef sucursal As String, ByRef sugerencia As String) As DataTable
    CreaSP("ccp.CatalogoOperadores")
    AnadeParametroInput("@ParCadUsuario", usuario)
    AnadeParametroInput("@ParCadEmpresa", empresa)
    AnadeParametroInput("@ParCadSucursal", sucursal)
    AnadeParametroInput("@ParCadSugerencia", sugerencia)

    Return ObtenDataSet().Tables(0)
  End Function

  ''' <summary>
  ''' The transport parts travel joined by ";", the form OperadorCarga splits them from.
  ''' </summary>
  Public Function OperadorGuarda(ByRef operador As Operador, ByRef msgSalida As String) As Boolean
    ' Each Operador property becomes exactly one input parameter. Some names differ from the
    ' property, such as Rfc to @ParCadRfcFiguraTransporte and ResidenciaFiscal to
    ' @ParCadResidenciaFiscalFigura.
    CreaSP("ccp.OperadorGuarda")
    AnadeParametroInput("@ParCadLlaveGeneradaCartaPorte", operador.LlaveGeneradaCartaPorte)
    AnadeParametroInput("@ParCadTipoFigura", operador.TipoFigura)
    AnadeParametroInput("@ParCadRfcFiguraTransporte", operador.Rfc)
    AnadeParametroInput("@ParCadNumLicencia", operador.NumLicencia)
    ' Both carrier flags are sent as they stand. Nothing here checks that only one of them is set.
    AnadeParametroInput("@ParBitEsTransportistaExtranjero", operador.EsTransportistaExtranjero)
    AnadeParametroInput("@ParBitEsTransportistaNacional", operador.EsTransportistaNacional)
    AnadeParametroInput("@ParCadNumRegIdTribTransportista", operador.NumRegIdTrib)
    AnadeParametroInput("@ParCadNombre", operador.Nombre)
    AnadeParametroInput("@ParCadApPaterno", operador.ApPaterno)
    AnadeParametroInput("@ParCadApMaterno", operador.ApMaterno)
    AnadeParametroInput("@ParCadResidenciaFiscalFigura", operador.ResidenciaFiscal)
    AnadeParametroInput("@ParCadCalle", operador.Calle)
    AnadeParametroInput("@ParCadNumeroExterior", operador.NumExt)
    ' The number and its "sin número" flag travel together, so the procedure receives both even
    ' when NumExt has a value.
    AnadeParametroInput("@ParBitSinNumeroExterior", operador.SinNumExt)
    AnadeParametroInput("@ParCadNumeroInterior", operador.NumInt)
    AnadeParametroInput("@ParBitSinNumeroInterior", operador.SinNumInt)
    AnadeParametroInput("@ParCadPais", operador.Pais)
    AnadeParametroInput("@ParCadEstado", operador.Estado)
    AnadeParametroInput("@ParCadMunicipio", operador.Municipio)
    AnadeParametroInput("@ParCadLocalidad", operador.Localidad)
    AnadeParametroInput("@ParCadColonia", operador.Colonia)
    AnadeParametroInput("@ParCadCodigoPostal", operador.CodigoPostal)
    AnadeParametroInput("@ParCadReferencia", operador.Referencia)
    ' String.Join turns parts "A" and "B" into "A;B", one part into itself, and an empty list into
    ' an empty string.
    AnadeParametroInput("@ParCadPartesTransporte", String.Join(";", operador.PartesTransporte))

    ' The output parameters have to be in place before ExecuteNonQuery, since only running the
    ' command fills them for ObtenSalida.
    AnadeParametrosSalida()
    Cm.ExecuteNonQuery()

    ' ObtenSalida supplies the Boolean result and sets the message into msgSalida, which is ByRef.
    Return ObtenSalida(msgSalida)
  End Function

End Class
End Namespace
